' Client-side calls for county, custom page and custom URL operations on a remote SOAP web
' service. Each operation offers three calling styles that share one wire contract. The blocking
' method calls the base Invoke and unpacks the reply array: slot 0 holds the operation's return
' value, and slot 1 holds the token the server sends back, which overwrites the caller's ByRef
' token. The Begin/End pair splits the same call into the IAsyncResult pattern. The ...Async
' overloads use the event-based pattern: a delegate field for each operation is created on first
' use and sends completion to a private handler, which wraps the outcome in typed event args and
' raises the matching ...Completed event.
Imports GaldeVan.ShipperService.Bvc5.BVC5Services
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.ComponentModel

Partial Public Class WebServices3
    Inherits System.Web.Services.Protocols.SoapHttpClientProtocol

#Region "Content County"

    ''' <summary>
    ''' Completion handler for an asynchronous county insert. The arg is the
    ''' InvokeCompletedEventArgs that the base InvokeAsync machinery supplies, so the cast holds for
    ''' calls started through InvokeAsync.
    ''' </summary>
    Private Sub OnContent_County_InsertOperationCompleted(ByVal arg As Object)
        ' If no handler is subscribed, nothing is raised, and the outcome of the call is dropped,
        ' including any Error it carried.
        If (Not (Me.Content_County_InsertCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Results, Error, Cancelled and UserState are copied into the typed args. UserState is
            ' the object the caller gave the Async overload, which lets one handler tell
            ' concurrent calls apart.
            RaiseEvent Content_County_InsertCompleted(Me, New Content_County_InsertCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub

    ''' <summary>
    ''' The attribute fixes the SOAP action, the request and response namespaces and the
    ''' document/literal wrapped message shape. The string passed to Invoke must equal this method's
    ''' name so the base class finds this metadata.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Content_County_Update", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
    Public Function Content_County_Update(ByRef token As AuthenticationToken, ByVal c As County) As Boolean
        ' Invoke blocks until the reply arrives. A SOAP fault or transport error is thrown from
        ' here, before the token assignment, so the caller's token stays unchanged on failure.
        Dim results() As Object = MyBase.Invoke("Content_County_Update", New Object() {token, c})
        ' Slot 1 is the token returned by the server. Because the parameter is ByRef, the caller's
        ' variable now holds the server's copy, not the one it sent.
        token = CType(results(1), AuthenticationToken)
        ' Slot 0 is the Boolean outcome the server reports for the update.
        Return CType(results(0), Boolean)
    End Function

    ''' <summary>
    ''' Starts the same update without blocking and returns at once. The token is ByVal because the
    ''' refreshed token only comes back through EndContent_County_Update.
    ''' </summary>
    Public Function BeginContent_County_Update(ByVal token As AuthenticationToken, ByVal c As County, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return MyBase.BeginInvoke("Content_County_Update", New Object() {token, c}, callback, asyncState)
    End Function

    ''' <summary>
    ''' Takes the IAsyncResult returned by BeginContent_County_Update. EndInvoke waits if the call
    ''' is still running and rethrows any failure from it.
    ''' </summary>
    Public Function EndContent_County_Update(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = MyBase.EndInvoke(asyncResult)
        ' The reply has the same layout as in the blocking call: token in slot 1, result in slot
        ' 0.
        token = CType(results(1), AuthenticationToken)
        Return CType(results(0), Boolean)
    End Function

    ''' <summary>
    ''' Overload without user state. It passes Nothing, so the completed event's UserState is
    ''' Nothing.
    ''' </summary>
    Public Overloads Sub Content_County_UpdateAsync(ByVal token As AuthenticationToken, ByVal c As County)
        Me.Content_County_UpdateAsync(token, c, Nothing)
    End Sub

    Public Overloads Sub Content_County_UpdateAsync(ByVal token As AuthenticationToken, ByVal c As County, ByVal userState As Object)
        ' The completion delegate is built on the first call and then reused by every later update
        ' on this instance.
        If (Me.Content_County_UpdateOperationCompleted Is Nothing) Then
            Me.Content_County_UpdateOperationCompleted = AddressOf Me.OnContent_County_UpdateOperationCompleted
        End If
        ' InvokeAsync returns immediately. When the reply arrives, the stored delegate runs
        ' OnContent_County_UpdateOperationCompleted, which turns it into the
        ' Content_County_UpdateCompleted event.
        MyBase.InvokeAsync("Content_County_Update", New Object() {token, c}, Me.Content_County_UpdateOperationCompleted, userState)
    End Sub

    Private Sub OnContent_County_UpdateOperationCompleted(ByVal arg As Object)
        ' The event is raised only when at least one handler is attached.
        If (Not (Me.Content_County_UpdateCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The returned token and Boolean stay inside Results. The typed args object built here
            ' exposes them to subscribers.
            RaiseEvent Content_County_UpdateCompleted(Me, New Content_County_UpdateCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub

    ''' <summary>
    ''' Maps this method to the service's county delete operation. The method name string used below
    ''' must match for Invoke to pick up this attribute.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Content_County_Delete", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
    Public Function Content_County_Delete(ByRef token As AuthenticationToken, ByVal bvin As String) As Boolean
        ' Sends the token and the bvin string that identifies the county to remove. The call
        ' blocks until the server answers or faults.
        Dim results() As Object = MyBase.Invoke("Content_County_Delete", New Object() {token, bvin})
        ' The token echoed by the server replaces the caller's token through the ByRef parameter.
        token = CType(results(1), AuthenticationToken)
        ' The server's Boolean answer for the delete is returned without further checks.
        Return CType(results(0), Boolean)
    End Function

    ''' <summary>
    ''' Non-blocking start of the delete. Pair it with EndContent_County_Delete to get the result.
    ''' </summary>
    Public Function BeginContent_County_Delete(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return MyBase.BeginInvoke("Content_County_Delete", New Object() {token, bvin}, callback, asyncState)
    End Function

    Public Function EndContent_County_Delete(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' EndInvoke returns the same two-element array that the blocking Invoke would, or throws
        ' the call's failure.
        Dim results() As Object = MyBase.EndInvoke(asyncResult)
        token = CType(results(1), AuthenticationToken)
        Return CType(results(0), Boolean)
    End Function

    Public Overloads Sub Content_County_DeleteAsync(ByVal token As AuthenticationToken, ByVal bvin As String)
        ' Passes Nothing as user state to the full overload.
        Me.Content_County_DeleteAsync(token, bvin, Nothing)
    End Sub

    Public Overloads Sub Content_County_DeleteAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal userState As Object)
        ' The delete completion delegate is created only once and then kept in its field.
        If (Me.Content_County_DeleteOperationCompleted Is Nothing) Then
            Me.Content_County_DeleteOperationCompleted = AddressOf Me.OnContent_County_DeleteOperationCompleted
        End If
        ' The bvin and token are packed in the same order as in the blocking call, because the
        ' base class serializes parameters by position.
        MyBase.InvokeAsync("Content_County_Delete", New Object() {token, bvin}, Me.Content_County_DeleteOperationCompleted, userState)
    End Sub

    Private Sub OnContent_County_DeleteOperationCompleted(ByVal arg As Object)
        ' Skips building event args when no listener is subscribed.
        If (Not (Me.Content_County_DeleteCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Cancelled and Error are forwarded as given, so subscribers must check them before
            ' trusting the result.
            RaiseEvent Content_County_DeleteCompleted(Me, New Content_County_DeleteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub

    ''' <summary>
    ''' Attribute for the lookup of counties by region.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Content_County_FindByRegion", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
    Public Function Content_County_FindByRegion(ByRef token As AuthenticationToken, ByVal RegionBvin As String) As County()
        ' RegionBvin is sent as the second parameter. The server's answer arrives as a County
        ' array.
        Dim results() As Object = MyBase.Invoke("Content_County_FindByRegion", New Object() {token, RegionBvin})
        ' As in every operation here, slot 1 is the refreshed token and is written back to the
        ' caller.
        token = CType(results(1), AuthenticationToken)
        ' The deserialized array is returned as is, with no sorting, filtering or copying on the
        ' client.
        Return CType(results(0), County())
    End Function

    Public Function BeginContent_County_FindByRegion(ByVal token As AuthenticationToken, ByVal RegionBvin As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Asynchronous start of the region lookup. The callback and asyncState are handed straight
        ' to the base BeginInvoke.
        Return MyBase.BeginInvoke("Content_County_FindByRegion", New Object() {token, RegionBvin}, callback, asyncState)
    End Function

    Public Function EndContent_County_FindByRegion(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As County()
        ' Waits for the region lookup begun by BeginContent_County_FindByRegion and rethrows its
        ' failure, if any.
        Dim results() As Object = MyBase.EndInvoke(asyncResult)
        token = CType(results(1), AuthenticationToken)
        ' The result is cast to a County array, just as in the blocking version.
        Return CType(results(0), County())
    End Function

    Public Overloads Sub Content_County_FindByRegionAsync(ByVal token As AuthenticationToken, ByVal RegionBvin As String)
        ' Convenience overload that leaves UserState as Nothing.
        Me.Content_County_FindByRegionAsync(token, RegionBvin, Nothing)
    End Sub

    Public Overloads Sub Content_County_FindByRegionAsync(ByVal token As AuthenticationToken, ByVal RegionBvin As String, ByVal userState As Object)
        ' The region lookup gets its own delegate field, so its completions never reach the update
        ' or delete handlers.
        If (Me.Content_County_FindByRegionOperationCompleted Is Nothing) Then
            Me.Content_County_FindByRegionOperationCompleted = AddressOf Me.OnContent_County_FindByRegionOperationCompleted
        End If
        ' Queues the lookup. Its completion is delivered to
        ' OnContent_County_FindByRegionOperationCompleted.
        MyBase.InvokeAsync("Content_County_FindByRegion", New Object() {token, RegionBvin}, Me.Content_County_FindByRegionOperationCompleted, userState)
    End Sub

    Private Sub OnContent_County_FindByRegionOperationCompleted(ByVal arg As Object)
        ' Nothing happens unless a handler is attached to Content_County_FindByRegionCompleted.
        If (Not (Me.Content_County_FindByRegionCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Wraps the lookup's Results array, including the returned token, in the typed args
            ' for that event.
            RaiseEvent Content_County_FindByRegionCompleted(Me, New Content_County_FindByRegionCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
#End Region

#Region "Content CustomPage"

    ''' <summary>
    ''' Attribute for fetching a single custom page by its bvin.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Content_CustomPage_FindByBvin", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
    Public Function Content_CustomPage_FindByBvin(ByRef token As AuthenticationToken, ByVal bvin As String) As CustomPage
        ' Blocking call. The reply's slot 0 is deserialized as a CustomPage.
        Dim results() As Object = MyBase.Invoke("Content_CustomPage_FindByBvin", New Object() {token, bvin})
        ' The ByRef token is refreshed from slot 1 before the page is returned.
        token = CType(results(1), AuthenticationToken)
        Return CType(results(0), CustomPage)
    End Function

    ''' <summary>
    ''' Starts the page lookup. EndContent_CustomPage_FindByBvin completes it.
    ''' </summary>
    Public Function BeginContent_CustomPage_FindByBvin(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return MyBase.BeginInvoke("Content_CustomPage_FindByBvin", New Object() {token, bvin}, callback, asyncState)
    End Function

    Public Function EndContent_CustomPage_FindByBvin(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As CustomPage
        ' EndInvoke waits for the matching Begin call and throws if that call failed.
        Dim results() As Object = MyBase.EndInvoke(asyncResult)
        token = CType(results(1), AuthenticationToken)
        ' The page is returned exactly as deserialized.
        Return CType(results(0), CustomPage)
    End Function

    Public Overloads Sub Content_CustomPage_FindByBvinAsync(ByVal token As AuthenticationToken, ByVal bvin As String)
        ' User state defaults to Nothing.
        Me.Content_CustomPage_FindByBvinAsync(token, bvin, Nothing)
    End Sub

    Public Overloads Sub Content_CustomPage_FindByBvinAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal userState As Object)
        ' The page-lookup completion delegate is created lazily and reused afterwards.
        If (Me.Content_CustomPage_FindByBvinOperationCompleted Is Nothing) Then
            Me.Content_CustomPage_FindByBvinOperationCompleted = AddressOf Me.OnContent_CustomPage_FindByBvinOperationCompleted
        End If
        ' The base class later calls the stored delegate with InvokeCompletedEventArgs, and
        ' OnContent_CustomPage_FindByBvinOperationCompleted relies on that type in its cast.
        MyBase.InvokeAsync("Content_CustomPage_FindByBvin", New Object() {token, bvin}, Me.Content_CustomPage_FindByBvinOperationCompleted, userState)
    End Sub

    Private Sub OnContent_CustomPage_FindByBvinOperationCompleted(ByVal arg As Object)
        ' Raised only if someone has subscribed to the page-lookup completed event.
        If (Not (Me.Content_CustomPage_FindByBvinCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Passes the lookup outcome and the caller's user state on to subscribers.
            RaiseEvent Content_CustomPage_FindByBvinCompleted(Me, New Content_CustomPage_FindByBvinCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub

    ''' <summary>
    ''' Completion handler that ContentCustomPage insert calls started through
    ''' Content_CustomPage_InsertAsync reach via the stored delegate.
    ''' </summary>
    Private Sub OnContent_CustomPage_InsertOperationCompleted(ByVal arg As Object)
        If (Not (Me.Content_CustomPage_InsertCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The typed args carry Results, with the Boolean in slot 0 and the token in slot 1,
            ' together with the error, cancellation and user-state values.
            RaiseEvent Content_CustomPage_InsertCompleted(Me, New Content_CustomPage_InsertCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub

    ''' <summary>
    ''' Attribute for inserting a custom page. The string passed to Invoke below must match this
    ''' method's name.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Content_CustomPage_Insert", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
    Public Function Content_CustomPage_Insert(ByRef token As AuthenticationToken, ByVal c As CustomPage) As Boolean
        ' Sends the token and the CustomPage object, serialized as the operation's two wrapped
        ' parameters.
        Dim results() As Object = MyBase.Invoke("Content_CustomPage_Insert", New Object() {token, c})
        ' Slot 1 carries the token back, which overwrites the caller's ByRef variable.
        token = CType(results(1), AuthenticationToken)
        ' Slot 0 is the server's Boolean result for the insert.
        Return CType(results(0), Boolean)
    End Function

    Public Function BeginContent_CustomPage_Insert(ByVal token As AuthenticationToken, ByVal c As CustomPage, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Asynchronous start of the insert. Results only come back through
        ' EndContent_CustomPage_Insert.
        Return MyBase.BeginInvoke("Content_CustomPage_Insert", New Object() {token, c}, callback, asyncState)
    End Function

    Public Function EndContent_CustomPage_Insert(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' Blocks until the insert started by the Begin call finishes.
        Dim results() As Object = MyBase.EndInvoke(asyncResult)
        token = CType(results(1), AuthenticationToken)
        Return CType(results(0), Boolean)
    End Function

    Public Overloads Sub Content_CustomPage_InsertAsync(ByVal token As AuthenticationToken, ByVal c As CustomPage)
        ' Overload with no user state.
        Me.Content_CustomPage_InsertAsync(token, c, Nothing)
    End Sub

    Public Overloads Sub Content_CustomPage_InsertAsync(ByVal token As AuthenticationToken, ByVal c As CustomPage, ByVal userState As Object)
        ' Assigns the insert completion delegate on first use. Later calls reuse it.
        If (Me.Content_CustomPage_InsertOperationCompleted Is Nothing) Then
            Me.Content_CustomPage_InsertOperationCompleted = AddressOf Me.OnContent_CustomPage_InsertOperationCompleted
        End If
        ' Fires the insert and returns at once. The outcome surfaces later as
        ' Content_CustomPage_InsertCompleted.
        MyBase.InvokeAsync("Content_CustomPage_Insert", New Object() {token, c}, Me.Content_CustomPage_InsertOperationCompleted, userState)
    End Sub

    ''' <summary>
    ''' Receives completion of an asynchronous custom page update started by
    ''' Content_CustomPage_UpdateAsync.
    ''' </summary>
    Private Sub OnContent_CustomPage_UpdateOperationCompleted(ByVal arg As Object)
        ' Raising is skipped when there are no subscribers.
        If (Not (Me.Content_CustomPage_UpdateCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Content_CustomPage_UpdateCompleted(Me, New Content_CustomPage_UpdateCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub

    ''' <summary>
    ''' Attribute for updating a custom page.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Content_CustomPage_Update", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
    Public Function Content_CustomPage_Update(ByRef token As AuthenticationToken, ByVal c As CustomPage) As Boolean
        ' The page object is sent whole. This client does not compute changed fields.
        Dim results() As Object = MyBase.Invoke("Content_CustomPage_Update", New Object() {token, c})
        ' The server-returned token replaces the caller's.
        token = CType(results(1), AuthenticationToken)
        Return CType(results(0), Boolean)
    End Function

    ''' <summary>
    ''' Non-blocking update. Call EndContent_CustomPage_Update with the returned IAsyncResult.
    ''' </summary>
    Public Function BeginContent_CustomPage_Update(ByVal token As AuthenticationToken, ByVal c As CustomPage, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return MyBase.BeginInvoke("Content_CustomPage_Update", New Object() {token, c}, callback, asyncState)
    End Function

    Public Function EndContent_CustomPage_Update(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' EndInvoke yields the same array layout as Invoke: result in slot 0, token in slot 1.
        Dim results() As Object = MyBase.EndInvoke(asyncResult)
        token = CType(results(1), AuthenticationToken)
        Return CType(results(0), Boolean)
    End Function

    Public Overloads Sub Content_CustomPage_UpdateAsync(ByVal token As AuthenticationToken, ByVal c As CustomPage)
        ' Delegates to the three-argument overload with Nothing as user state.
        Me.Content_CustomPage_UpdateAsync(token, c, Nothing)
    End Sub

    Public Overloads Sub Content_CustomPage_UpdateAsync(ByVal token As AuthenticationToken, ByVal c As CustomPage, ByVal userState As Object)
        ' The update delegate is built once and reused.
        If (Me.Content_CustomPage_UpdateOperationCompleted Is Nothing) Then
            Me.Content_CustomPage_UpdateOperationCompleted = AddressOf Me.OnContent_CustomPage_UpdateOperationCompleted
        End If
        ' Queued through the base InvokeAsync. Completion arrives at
        ' OnContent_CustomPage_UpdateOperationCompleted.
        MyBase.InvokeAsync("Content_CustomPage_Update", New Object() {token, c}, Me.Content_CustomPage_UpdateOperationCompleted, userState)
    End Sub

    ''' <summary>
    ''' Completion handler for asynchronous custom page deletes.
    ''' </summary>
    Private Sub OnContent_CustomPage_DeleteOperationCompleted(ByVal arg As Object)
        If (Not (Me.Content_CustomPage_DeleteCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Subscribers receive the raw Results array wrapped in typed args, together with Error
            ' and Cancelled.
            RaiseEvent Content_CustomPage_DeleteCompleted(Me, New Content_CustomPage_DeleteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub

    ''' <summary>
    ''' Attribute for deleting a custom page by bvin.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Content_CustomPage_Delete", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
    Public Function Content_CustomPage_Delete(ByRef token As AuthenticationToken, ByVal bvin As String) As Boolean
        ' Blocking delete. A fault here is thrown before the token is reassigned.
        Dim results() As Object = MyBase.Invoke("Content_CustomPage_Delete", New Object() {token, bvin})
        ' Refreshes the caller's token from slot 1.
        token = CType(results(1), AuthenticationToken)
        Return CType(results(0), Boolean)
    End Function

    Public Function BeginContent_CustomPage_Delete(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Starts the delete without blocking.
        Return MyBase.BeginInvoke("Content_CustomPage_Delete", New Object() {token, bvin}, callback, asyncState)
    End Function

    Public Function EndContent_CustomPage_Delete(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' Waits for the matching BeginContent_CustomPage_Delete and surfaces its failure.
        Dim results() As Object = MyBase.EndInvoke(asyncResult)
        token = CType(results(1), AuthenticationToken)
        Return CType(results(0), Boolean)
    End Function

    Public Overloads Sub Content_CustomPage_DeleteAsync(ByVal token As AuthenticationToken, ByVal bvin As String)
        ' Passes Nothing as user state.
        Me.Content_CustomPage_DeleteAsync(token, bvin, Nothing)
    End Sub

    Public Overloads Sub Content_CustomPage_DeleteAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal userState As Object)
        ' The delete delegate is created on demand and kept in its field.
        If (Me.Content_CustomPage_DeleteOperationCompleted Is Nothing) Then
            Me.Content_CustomPage_DeleteOperationCompleted = AddressOf Me.OnContent_CustomPage_DeleteOperationCompleted
        End If
        ' The bvin goes second, after the token, to match the wrapped parameter order of the
        ' blocking call.
        MyBase.InvokeAsync("Content_CustomPage_Delete", New Object() {token, bvin}, Me.Content_CustomPage_DeleteOperationCompleted, userState)
    End Sub

    ''' <summary>
    ''' Completion handler for listing all custom pages asynchronously.
    ''' </summary>
    Private Sub OnContent_CustomPage_FindAllOperationCompleted(ByVal arg As Object)
        If (Not (Me.Content_CustomPage_FindAllCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Wraps the array result and the returned token in the typed args for
            ' Content_CustomPage_FindAllCompleted.
            RaiseEvent Content_CustomPage_FindAllCompleted(Me, New Content_CustomPage_FindAllCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub

    ''' <summary>
    ''' Attribute for listing every custom page.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Content_CustomPage_FindAll", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
    Public Function Content_CustomPage_FindAll(ByRef token As AuthenticationToken) As CustomPage()
        ' Only the token is sent. Even so, the reply still has two slots, because the ByRef token
        ' comes back after the return value.
        Dim results() As Object = MyBase.Invoke("Content_CustomPage_FindAll", New Object() {token})
        token = CType(results(1), AuthenticationToken)
        ' Slot 0 is cast to a CustomPage array and returned as deserialized.
        Return CType(results(0), CustomPage())
    End Function

    Public Function BeginContent_CustomPage_FindAll(ByVal token As AuthenticationToken, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' The request array holds only the token, matching the blocking call.
        Return MyBase.BeginInvoke("Content_CustomPage_FindAll", New Object() {token}, callback, asyncState)
    End Function

    Public Function EndContent_CustomPage_FindAll(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As CustomPage()
        ' Returns the array from the FindAll started by the Begin call, or throws its failure.
        Dim results() As Object = MyBase.EndInvoke(asyncResult)
        token = CType(results(1), AuthenticationToken)
        Return CType(results(0), CustomPage())
    End Function

    Public Overloads Sub Content_CustomPage_FindAllAsync(ByVal token As AuthenticationToken)
        ' Single-argument overload. UserState becomes Nothing.
        Me.Content_CustomPage_FindAllAsync(token, Nothing)
    End Sub

    Public Overloads Sub Content_CustomPage_FindAllAsync(ByVal token As AuthenticationToken, ByVal userState As Object)
        ' The FindAll completion delegate is created lazily and reused.
        If (Me.Content_CustomPage_FindAllOperationCompleted Is Nothing) Then
            Me.Content_CustomPage_FindAllOperationCompleted = AddressOf Me.OnContent_CustomPage_FindAllOperationCompleted
        End If
        ' Queues the listing. OnContent_CustomPage_FindAllOperationCompleted turns its completion
        ' into the event.
        MyBase.InvokeAsync("Content_CustomPage_FindAll", New Object() {token}, Me.Content_CustomPage_FindAllOperationCompleted, userState)
    End Sub

    ''' <summary>
    ''' Attribute for looking up a custom URL by bvin.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Content_CustomUrl_FindByBvin", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
    Public Function Content_CustomUrl_FindByBvin(ByRef token As AuthenticationToken, ByVal bvin As String) As CustomUrl
        ' Blocking call. Slot 0 is deserialized as a CustomUrl.
        Dim results() As Object = MyBase.Invoke("Content_CustomUrl_FindByBvin", New Object() {token, bvin})
        ' The caller's token is replaced by the one the server returns.
        token = CType(results(1), AuthenticationToken)
        Return CType(results(0), CustomUrl)
    End Function

    Public Function BeginContent_CustomUrl_FindByBvin(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Starts the URL lookup. Finish it with EndContent_CustomUrl_FindByBvin.
        Return MyBase.BeginInvoke("Content_CustomUrl_FindByBvin", New Object() {token, bvin}, callback, asyncState)
    End Function

    Public Function EndContent_CustomUrl_FindByBvin(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As CustomUrl
        ' Waits for the URL lookup and rethrows any failure from it.
        Dim results() As Object = MyBase.EndInvoke(asyncResult)
        token = CType(results(1), AuthenticationToken)
        Return CType(results(0), CustomUrl)
    End Function

    Public Overloads Sub Content_CustomUrl_FindByBvinAsync(ByVal token As AuthenticationToken, ByVal bvin As String)
        ' Convenience overload with no user state.
        Me.Content_CustomUrl_FindByBvinAsync(token, bvin, Nothing)
    End Sub

    Public Overloads Sub Content_CustomUrl_FindByBvinAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal userState As Object)
        ' Assigns the URL lookup completion delegate once, pointing it at
        ' OnContent_CustomUrl_FindByBvinOperationCompleted.
        If (Me.Content_CustomUrl_FindByBvinOperationCompleted Is Nothing) Then
            Me.Content_CustomUrl_FindByBvinOperationCompleted = AddressOf Me.OnContent_CustomUrl_FindByBvinOperationCompleted
        End If
        ' Queues the lookup. The stored delegate reports its completion, with the caller's
        ' userState passed back unchanged.
        MyBase.InvokeAsync("Content_CustomUrl_FindByBvin", New Object() {token, bvin}, Me.Content_CustomUrl_FindByBvinOperationCompleted, userState)
    End Sub
#End Region

End Class
