' Client-side SOAP calls for country and county records. Most operations come in three forms: a
' blocking call, a Begin/End pair built on IAsyncResult, and an event-based Async call that
' reports through a Completed event. AddRegions appears here only in its event-based form. Every
' form passes an argument array to the base SoapHttpClientProtocol under the operation's name.
' Blocking and End forms unpack a result array whose slot 0 is the return value and whose slot 1
' is the authentication token sent back by the service. Each operation's event-based path reuses
' one completion delegate, created lazily.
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
    Public Overloads Sub Content_Country_AddRegionsAsync(ByVal token As AuthenticationToken, ByVal instance As Country, ByVal r() As Region)
        ' This overload passes Nothing as userState, so completed-event handlers get no caller
        ' state to tell overlapping AddRegions calls apart.
        Me.Content_Country_AddRegionsAsync(token, instance, r, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Content_Country_AddRegionsAsync(ByVal token As AuthenticationToken, ByVal instance As Country, ByVal r() As Region, ByVal userState As Object)
        ' The completion delegate is built on first use and kept in a field, so later AddRegions
        ' calls reuse it instead of creating a new delegate each time.
        If (Me.Content_Country_AddRegionsOperationCompleted Is Nothing) Then
            Me.Content_Country_AddRegionsOperationCompleted = AddressOf Me.OnContent_Country_AddRegionsOperationCompleted
        End If
        ' The array order (token, country, region array) must match the order the service's
        ' parameters are declared in. InvokeAsync returns at once and later calls the delegate
        ' with an InvokeCompletedEventArgs.
        Me.InvokeAsync("Content_Country_AddRegions", New Object() {token, instance, r}, Me.Content_Country_AddRegionsOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Runs once per finished AddRegions call, whether it succeeded, failed or was cancelled. The
    ''' framework hands over its completion arguments typed as Object.
    ''' </summary>
    Private Sub OnContent_Country_AddRegionsOperationCompleted(ByVal arg As Object)
        ' The Event-suffixed field is the backing field Visual Basic creates for the event and is
        ' Nothing while no handler is attached. The check skips the cast and the event-args
        ' allocation when nobody listens.
        If (Not (Me.Content_Country_AddRegionsCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Results, Error, Cancelled and UserState are forwarded unchanged, so a failed call
            ' shows up in Error on the event args rather than as an exception thrown here.
            RaiseEvent Content_Country_AddRegionsCompleted(Me, New Content_Country_AddRegionsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Content_Count"& _ 
        "ry_FindByBvin", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Content_Country_FindByBvin(ByRef token As AuthenticationToken, ByVal bvin As String) As Country
        ' Blocks until the reply arrives. Invoke looks up this method's SOAP metadata by the name
        ' string, so the string must stay identical to the method name. Faults and transport
        ' errors surface here as exceptions.
        Dim results() As Object = Me.Invoke("Content_Country_FindByBvin", New Object() {token, bvin})
        ' Invoke returns the return value first and then each ByRef parameter in declaration
        ' order. Slot 1 therefore holds the token as the service sent it back, and it replaces the
        ' caller's variable.
        token = CType(results(1),AuthenticationToken)
        ' If the response holds no country, the cast yields Nothing rather than throwing. Only a
        ' value of some other type would raise InvalidCastException.
        Return CType(results(0),Country)
    End Function
    
    '''<remarks/>
    Public Function BeginContent_Country_FindByBvin(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' The token is passed by value because the refreshed token can only be read after
        ' completion, through EndContent_Country_FindByBvin. Callback and asyncState go to the
        ' framework untouched.
        Return Me.BeginInvoke("Content_Country_FindByBvin", New Object() {token, bvin}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndContent_Country_FindByBvin(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Country
        ' EndInvoke blocks until the call finishes if it has not yet, and rethrows any error the
        ' call raised. asyncResult must be the value BeginContent_Country_FindByBvin returned on
        ' this proxy.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        ' Same layout as the blocking call. This ByRef parameter is the only way the Begin/End
        ' path delivers the updated token to the caller.
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Country)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Content_Country_FindByBvinAsync(ByVal token As AuthenticationToken, ByVal bvin As String)
        ' Delegates with userState Nothing; completion data then reaches handlers only through the
        ' Completed event's Results.
        Me.Content_Country_FindByBvinAsync(token, bvin, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Content_Country_FindByBvinAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal userState As Object)
        ' Lazily creates the shared completion delegate for FindByBvin. Every later event-based
        ' FindByBvin call reuses it.
        If (Me.Content_Country_FindByBvinOperationCompleted Is Nothing) Then
            Me.Content_Country_FindByBvinOperationCompleted = AddressOf Me.OnContent_Country_FindByBvinOperationCompleted
        End If
        ' The name string must match the blocking method's name, because InvokeAsync uses it to
        ' find the same SOAP metadata the blocking call uses.
        Me.InvokeAsync("Content_Country_FindByBvin", New Object() {token, bvin}, Me.Content_Country_FindByBvinOperationCompleted, userState)
    End Sub
    
    Private Sub OnContent_Country_FindByBvinOperationCompleted(ByVal arg As Object)
        ' Skips all work when no handler is attached to the FindByBvin completed event.
        If (Not (Me.Content_Country_FindByBvinCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The whole Results array, token slot included, goes into the event args, so a handler
            ' that needs the refreshed token reads it from there.
            RaiseEvent Content_Country_FindByBvinCompleted(Me, New Content_Country_FindByBvinCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Content_Count"& _ 
        "ry_Insert", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Content_Country_Insert(ByRef token As AuthenticationToken, ByVal c As Country) As Boolean
        ' Sends the token and the country to be inserted. The Boolean the service returns is the
        ' only success signal this method gives.
        Dim results() As Object = Me.Invoke("Content_Country_Insert", New Object() {token, c})
        ' Replaces the caller's token with the one returned in slot 1 before the return value is
        ' read.
        token = CType(results(1),AuthenticationToken)
        ' In Visual Basic, CType of Nothing to Boolean yields False, so a reply with no value in
        ' slot 0 reads here as an unsuccessful insert.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginContent_Country_Insert(ByVal token As AuthenticationToken, ByVal c As Country, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Starts the insert without waiting. The country object is serialized by the framework as
        ' it stands when this call runs.
        Return Me.BeginInvoke("Content_Country_Insert", New Object() {token, c}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndContent_Country_Insert(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' Must be called with the IAsyncResult from BeginContent_Country_Insert; errors raised
        ' during the call are rethrown from this line.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        ' As in the blocking form, an empty slot 0 converts to False.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Content_Country_InsertAsync(ByVal token As AuthenticationToken, ByVal c As Country)
        ' Shortcut overload with no caller state.
        Me.Content_Country_InsertAsync(token, c, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Content_Country_InsertAsync(ByVal token As AuthenticationToken, ByVal c As Country, ByVal userState As Object)
        ' One delegate per operation: insert completions get their own field, separate from the
        ' other operations' fields.
        If (Me.Content_Country_InsertOperationCompleted Is Nothing) Then
            Me.Content_Country_InsertOperationCompleted = AddressOf Me.OnContent_Country_InsertOperationCompleted
        End If
        ' Argument order token then country mirrors the blocking Content_Country_Insert call.
        Me.InvokeAsync("Content_Country_Insert", New Object() {token, c}, Me.Content_Country_InsertOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Completion handler for the event-based insert, invoked by the framework once per finished
    ''' call.
    ''' </summary>
    Private Sub OnContent_Country_InsertOperationCompleted(ByVal arg As Object)
        If (Not (Me.Content_Country_InsertCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Wraps the framework's result, error, cancellation flag and user state in the
            ' insert-specific event args and raises the event.
            RaiseEvent Content_Country_InsertCompleted(Me, New Content_Country_InsertCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Content_Count"& _ 
        "ry_Update", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Content_Country_Update(ByRef token As AuthenticationToken, ByVal c As Country) As Boolean
        ' Same request shape as Insert (token and country), sent under the Update operation name.
        Dim results() As Object = Me.Invoke("Content_Country_Update", New Object() {token, c})
        ' The token from the reply overwrites the caller's token even if the update reports False,
        ' because this line runs before the result is read.
        token = CType(results(1),AuthenticationToken)
        ' An absent result becomes False through CType, the same as an explicit failure from the
        ' service.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginContent_Country_Update(ByVal token As AuthenticationToken, ByVal c As Country, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Begin half of the update. Hold on to the returned IAsyncResult, because
        ' EndContent_Country_Update needs it.
        Return Me.BeginInvoke("Content_Country_Update", New Object() {token, c}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndContent_Country_Update(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' Waits if needed, then returns the raw result array; any exception from the call comes
        ' out here.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        ' Slot 0 is converted exactly as in the blocking Update.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Content_Country_UpdateAsync(ByVal token As AuthenticationToken, ByVal c As Country)
        ' Passes Nothing as userState to the full Update overload.
        Me.Content_Country_UpdateAsync(token, c, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Content_Country_UpdateAsync(ByVal token As AuthenticationToken, ByVal c As Country, ByVal userState As Object)
        ' Creates the update completion delegate only on the first event-based update.
        If (Me.Content_Country_UpdateOperationCompleted Is Nothing) Then
            Me.Content_Country_UpdateOperationCompleted = AddressOf Me.OnContent_Country_UpdateOperationCompleted
        End If
        ' Returns immediately; the outcome arrives later through the update Completed event.
        Me.InvokeAsync("Content_Country_Update", New Object() {token, c}, Me.Content_Country_UpdateOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Called by the framework when an event-based update finishes.
    ''' </summary>
    Private Sub OnContent_Country_UpdateOperationCompleted(ByVal arg As Object)
        ' No handler attached means the result is dropped without building event args.
        If (Not (Me.Content_Country_UpdateCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Raises the update Completed event with the framework's completion data unchanged.
            RaiseEvent Content_Country_UpdateCompleted(Me, New Content_Country_UpdateCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Content_Count"& _ 
        "ry_Delete", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Content_Country_Delete(ByRef token As AuthenticationToken, ByVal bvin As String) As Boolean
        ' Deletion is keyed by the bvin string alone; no country object is sent. Because the
        ' method name is the lookup key, it must match the string passed to Invoke.
        Dim results() As Object = Me.Invoke("Content_Country_Delete", New Object() {token, bvin})
        ' Token slot 1 is copied back to the caller before the result is examined.
        token = CType(results(1),AuthenticationToken)
        ' False covers both an explicit failure from the service and a reply whose slot 0 is
        ' empty.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginContent_Country_Delete(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Begin half of the delete. The bvin is captured in the argument array at this point.
        Return Me.BeginInvoke("Content_Country_Delete", New Object() {token, bvin}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndContent_Country_Delete(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' Completes the delete begun by BeginContent_Country_Delete and rethrows its errors.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        ' Converted the same way as the blocking delete result.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Content_Country_DeleteAsync(ByVal token As AuthenticationToken, ByVal bvin As String)
        ' No-state overload of the event-based delete.
        Me.Content_Country_DeleteAsync(token, bvin, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Content_Country_DeleteAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal userState As Object)
        ' Lazily creates the delete completion delegate, shared by later event-based delete calls.
        If (Me.Content_Country_DeleteOperationCompleted Is Nothing) Then
            Me.Content_Country_DeleteOperationCompleted = AddressOf Me.OnContent_Country_DeleteOperationCompleted
        End If
        ' Array order token then bvin matches the blocking delete's parameters.
        Me.InvokeAsync("Content_Country_Delete", New Object() {token, bvin}, Me.Content_Country_DeleteOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Runs when an event-based delete completes.
    ''' </summary>
    Private Sub OnContent_Country_DeleteOperationCompleted(ByVal arg As Object)
        If (Not (Me.Content_Country_DeleteCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Forwards the delete outcome to subscribers through operation-specific event args.
            RaiseEvent Content_Country_DeleteCompleted(Me, New Content_Country_DeleteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Content_Count"& _ 
        "ry_FindActive", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Content_Country_FindActive(ByRef token As AuthenticationToken) As Country()
        ' Only the token is sent, so the argument array has a single element, and the reply's
        ' return value is an array of countries.
        Dim results() As Object = Me.Invoke("Content_Country_FindActive", New Object() {token})
        ' The token still comes back in slot 1, even though the request carries no other
        ' parameter.
        token = CType(results(1),AuthenticationToken)
        ' An absent array converts to Nothing, not to an empty array, so a For Each over the
        ' result needs a Nothing check first.
        Return CType(results(0),Country())
    End Function
    
    '''<remarks/>
    Public Function BeginContent_Country_FindActive(ByVal token As AuthenticationToken, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Begin half of FindActive; its request holds only the token.
        Return Me.BeginInvoke("Content_Country_FindActive", New Object() {token}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndContent_Country_FindActive(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Country()
        ' Finishes FindActive and returns the result array, rethrowing errors from the call.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        ' Same Country() cast as the blocking form, with Nothing passing through unchanged.
        Return CType(results(0),Country())
    End Function
    
    '''<remarks/>
    Public Overloads Sub Content_Country_FindActiveAsync(ByVal token As AuthenticationToken)
        ' Calls the full overload with userState Nothing.
        Me.Content_Country_FindActiveAsync(token, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Content_Country_FindActiveAsync(ByVal token As AuthenticationToken, ByVal userState As Object)
        ' First event-based FindActive call creates the shared completion delegate.
        If (Me.Content_Country_FindActiveOperationCompleted Is Nothing) Then
            Me.Content_Country_FindActiveOperationCompleted = AddressOf Me.OnContent_Country_FindActiveOperationCompleted
        End If
        ' Sends the one-element argument array asynchronously; the country array later reaches
        ' handlers through the event args' Results.
        Me.InvokeAsync("Content_Country_FindActive", New Object() {token}, Me.Content_Country_FindActiveOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Completion handler for event-based FindActive calls.
    ''' </summary>
    Private Sub OnContent_Country_FindActiveOperationCompleted(ByVal arg As Object)
        If (Not (Me.Content_Country_FindActiveCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Builds the FindActive event args from the framework's completion data and raises the
            ' event.
            RaiseEvent Content_Country_FindActiveCompleted(Me, New Content_Country_FindActiveCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Content_Count"& _ 
        "ry_FindAll", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Content_Country_FindAll(ByRef token As AuthenticationToken) As Country()
        ' Same request shape as FindActive (token only), but sent under the FindAll operation
        ' name.
        Dim results() As Object = Me.Invoke("Content_Country_FindAll", New Object() {token})
        token = CType(results(1),AuthenticationToken)
        ' The cast to Country() lets Nothing through, so an empty reply yields Nothing rather than
        ' a zero-length array.
        Return CType(results(0),Country())
    End Function
    
    '''<remarks/>
    Public Function BeginContent_Country_FindAll(ByVal token As AuthenticationToken, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Begin half of FindAll; it carries the same single-token argument array as the blocking
        ' call.
        Return Me.BeginInvoke("Content_Country_FindAll", New Object() {token}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndContent_Country_FindAll(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Country()
        ' Completes FindAll and surfaces any error from the call.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        ' Converts slot 0 to Country() exactly as the blocking FindAll does.
        Return CType(results(0),Country())
    End Function
    
    '''<remarks/>
    Public Overloads Sub Content_Country_FindAllAsync(ByVal token As AuthenticationToken)
        ' Overload without caller state.
        Me.Content_Country_FindAllAsync(token, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Content_Country_FindAllAsync(ByVal token As AuthenticationToken, ByVal userState As Object)
        ' Creates the FindAll completion delegate on first use.
        If (Me.Content_Country_FindAllOperationCompleted Is Nothing) Then
            Me.Content_Country_FindAllOperationCompleted = AddressOf Me.OnContent_Country_FindAllOperationCompleted
        End If
        ' Queues the FindAll request; the outcome arrives through the FindAll Completed event.
        Me.InvokeAsync("Content_Country_FindAll", New Object() {token}, Me.Content_Country_FindAllOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Invoked by the framework when an event-based FindAll call ends.
    ''' </summary>
    Private Sub OnContent_Country_FindAllOperationCompleted(ByVal arg As Object)
        If (Not (Me.Content_Country_FindAllCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Passes FindAll's results, error, cancellation flag and user state to subscribers.
            RaiseEvent Content_Country_FindAllCompleted(Me, New Content_Country_FindAllCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Content_Count"& _ 
        "ry_FindByISOCode", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Content_Country_FindByISOCode(ByRef token As AuthenticationToken, ByVal isoCode As String) As Country
        ' The isoCode string is sent exactly as given; this method does no trimming or case change
        ' before the call.
        Dim results() As Object = Me.Invoke("Content_Country_FindByISOCode", New Object() {token, isoCode})
        token = CType(results(1),AuthenticationToken)
        ' A reply with no matching country converts to Nothing here rather than raising an error.
        Return CType(results(0),Country)
    End Function
    
    '''<remarks/>
    Public Function BeginContent_Country_FindByISOCode(ByVal token As AuthenticationToken, ByVal isoCode As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Begin half of the ISO-code lookup, carrying the token and isoCode.
        Return Me.BeginInvoke("Content_Country_FindByISOCode", New Object() {token, isoCode}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndContent_Country_FindByISOCode(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Country
        ' Completes the ISO-code lookup; errors from the call are rethrown here.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        ' Same Country cast as the blocking lookup.
        Return CType(results(0),Country)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Content_Country_FindByISOCodeAsync(ByVal token As AuthenticationToken, ByVal isoCode As String)
        ' Forwards to the full overload with userState Nothing.
        Me.Content_Country_FindByISOCodeAsync(token, isoCode, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Content_Country_FindByISOCodeAsync(ByVal token As AuthenticationToken, ByVal isoCode As String, ByVal userState As Object)
        ' Lazily creates the ISO-code lookup completion delegate.
        If (Me.Content_Country_FindByISOCodeOperationCompleted Is Nothing) Then
            Me.Content_Country_FindByISOCodeOperationCompleted = AddressOf Me.OnContent_Country_FindByISOCodeOperationCompleted
        End If
        ' Starts the lookup without blocking. The token and isoCode are captured in the argument
        ' array at this point.
        Me.InvokeAsync("Content_Country_FindByISOCode", New Object() {token, isoCode}, Me.Content_Country_FindByISOCodeOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Runs once each event-based ISO-code lookup finishes.
    ''' </summary>
    Private Sub OnContent_Country_FindByISOCodeOperationCompleted(ByVal arg As Object)
        If (Not (Me.Content_Country_FindByISOCodeCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Raises the ISO-code Completed event with the framework's data unchanged.
            RaiseEvent Content_Country_FindByISOCodeCompleted(Me, New Content_Country_FindByISOCodeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Content_Count"& _ 
        "y_FindByBvin", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Content_County_FindByBvin(ByRef token As AuthenticationToken, ByVal bvin As String) As County
        ' Looks up a county, not a country, by bvin. Invoke finds this method's SOAP metadata
        ' under the County name string.
        Dim results() As Object = Me.Invoke("Content_County_FindByBvin", New Object() {token, bvin})
        ' The refreshed token from slot 1 replaces the caller's token, as in the country lookups.
        token = CType(results(1),AuthenticationToken)
        ' Slot 0 is cast to County; an empty reply yields Nothing.
        Return CType(results(0),County)
    End Function
    
    '''<remarks/>
    Public Function BeginContent_County_FindByBvin(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Begin half of the county lookup.
        Return Me.BeginInvoke("Content_County_FindByBvin", New Object() {token, bvin}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndContent_County_FindByBvin(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As County
        ' Completes the county lookup begun by BeginContent_County_FindByBvin.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        ' Same County cast as the blocking form.
        Return CType(results(0),County)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Content_County_FindByBvinAsync(ByVal token As AuthenticationToken, ByVal bvin As String)
        ' No-state overload of the event-based county lookup.
        Me.Content_County_FindByBvinAsync(token, bvin, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Content_County_FindByBvinAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal userState As Object)
        ' The county lookup keeps its own completion delegate, separate from the country
        ' FindByBvin one.
        If (Me.Content_County_FindByBvinOperationCompleted Is Nothing) Then
            Me.Content_County_FindByBvinOperationCompleted = AddressOf Me.OnContent_County_FindByBvinOperationCompleted
        End If
        ' Sends token and bvin under the county operation name.
        Me.InvokeAsync("Content_County_FindByBvin", New Object() {token, bvin}, Me.Content_County_FindByBvinOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Completion handler for event-based county lookups.
    ''' </summary>
    Private Sub OnContent_County_FindByBvinOperationCompleted(ByVal arg As Object)
        If (Not (Me.Content_County_FindByBvinCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Forwards the county lookup outcome through its own event-args type.
            RaiseEvent Content_County_FindByBvinCompleted(Me, New Content_County_FindByBvinCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Content_Count"& _ 
        "y_Insert", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Content_County_Insert(ByRef token As AuthenticationToken, ByVal c As County) As Boolean
        ' Inserts a county object. As with the country insert, the Boolean reply is the only
        ' success signal.
        Dim results() As Object = Me.Invoke("Content_County_Insert", New Object() {token, c})
        ' Copies the returned token back into the caller's variable.
        token = CType(results(1),AuthenticationToken)
        ' A missing result converts to False through CType.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginContent_County_Insert(ByVal token As AuthenticationToken, ByVal c As County, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Begin half of the county insert, with the county captured in the argument array at this
        ' point.
        Return Me.BeginInvoke("Content_County_Insert", New Object() {token, c}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndContent_County_Insert(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' Finishes the county insert and rethrows any error from the call.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        ' Converted the same way as the blocking county insert.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Content_County_InsertAsync(ByVal token As AuthenticationToken, ByVal c As County)
        ' Passes Nothing as userState to the full county insert overload.
        Me.Content_County_InsertAsync(token, c, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Content_County_InsertAsync(ByVal token As AuthenticationToken, ByVal c As County, ByVal userState As Object)
        ' Creates the county insert completion delegate on first use and reuses it afterwards.
        If (Me.Content_County_InsertOperationCompleted Is Nothing) Then
            Me.Content_County_InsertOperationCompleted = AddressOf Me.OnContent_County_InsertOperationCompleted
        End If
        ' Queues the county insert; its outcome reaches subscribers through the county insert
        ' Completed event.
        Me.InvokeAsync("Content_County_Insert", New Object() {token, c}, Me.Content_County_InsertOperationCompleted, userState)
    End Sub
    
End Class
