' Client-side SOAP proxy methods that call remote settings, login, offer-processor and workflow
' operations over HTTP, all through the inherited SoapHttpClientProtocol. Most operations come in
' up to four forms: a blocking call via Invoke, a Begin/End pair via BeginInvoke/EndInvoke, and an
' event-based pair of Async overloads whose private completion handler raises a matching Completed
' event. Every operation except Login sends an AuthenticationToken as its first argument. The
' blocking and End methods read a possibly replaced token back from the second slot of the
' response array, so callers must carry that returned token into their next call. Login produces
' the first token from a username and password.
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
    ''' Starts the SettingExists call without blocking, and control returns at once. The token goes
    ''' out by value, so any token the server sends back reaches the caller only through the results
    ''' carried by the completed event, never through this parameter.
    ''' </summary>
    Public Overloads Sub Datalayer_ComponentSettingsManager_SettingExistsAsync(ByVal token As AuthenticationToken, ByVal instance As ComponentSettingsManager, ByVal settingName As String, ByVal userState As Object)
        ' The callback delegate is built on first use and cached in the field. Later calls on this
        ' instance reuse that same delegate rather than creating a new one each time.
        If (Me.Datalayer_ComponentSettingsManager_SettingExistsOperationCompleted Is Nothing) Then
            Me.Datalayer_ComponentSettingsManager_SettingExistsOperationCompleted = AddressOf Me.OnDatalayer_ComponentSettingsManager_SettingExistsOperationCompleted
        End If
        ' InvokeAsync captures the current synchronization context, so the callback runs on the
        ' caller's context (for example a UI thread) when there is one. userState tags this call:
        ' simultaneous calls need distinct userState objects, and the same object can be passed to
        ' CancelAsync to cancel this call.
        Me.InvokeAsync("Datalayer_ComponentSettingsManager_SettingExists", New Object() {token, instance, settingName}, Me.Datalayer_ComponentSettingsManager_SettingExistsOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Turns the framework's untyped completion argument into the event arguments specific to this
    ''' operation.
    ''' </summary>
    Private Sub OnDatalayer_ComponentSettingsManager_SettingExistsOperationCompleted(ByVal arg As Object)
        ' SettingExistsCompletedEvent is the hidden delegate field VB generates for the event.
        ' When it is Nothing, no handler is attached, so the result is dropped without building
        ' event arguments.
        If (Not (Me.Datalayer_ComponentSettingsManager_SettingExistsCompletedEvent) Is Nothing) Then
            ' The argument queued by InvokeAsync is an InvokeCompletedEventArgs holding the raw
            ' result array, any error, the cancelled flag and the userState given when the call
            ' started.
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Error and Cancelled are handed on, not thrown, so a failed or cancelled call shows
            ' up only to handlers, which should check them before using the results.
            RaiseEvent Datalayer_ComponentSettingsManager_SettingExistsCompleted(Me, New Datalayer_ComponentSettingsManager_SettingExistsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Document/literal, wrapped binding: the request and response bodies are wrapped in elements
    ''' named after the operation in the given namespace, and the first string is sent as the
    ''' SOAPAction header.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Datalayer_ComponentSettingsMan"& _ 
        "ager_GetAllSettings", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Overloads Function Datalayer_ComponentSettingsManager_GetAllSettings(ByRef token As AuthenticationToken, ByVal instance As ComponentSettingsManager) As ComponentSetting()
        ' Invoke serializes token and instance into the request and blocks until the reply
        ' arrives. It returns an array with the return value at index 0, followed by ByRef values
        ' in parameter order. A SOAP fault or transport failure is thrown here, before token is
        ' touched.
        Dim results() As Object = Me.Invoke("Datalayer_ComponentSettingsManager_GetAllSettings", New Object() {token, instance})
        ' Writes the server's returned token into the caller's variable, replacing the one that
        ' was sent. The next call should pass this updated token.
        token = CType(results(1),AuthenticationToken)
        ' With Option Strict Off, this CType is a runtime conversion, and a missing array element
        ' comes back as Nothing rather than an empty array.
        Return CType(results(0),ComponentSetting())
    End Function
    
    ''' <summary>
    ''' Begin half of the callback pattern. The token is ByVal because the updated token is only
    ''' available once the call ends, in EndDatalayer_ComponentSettingsManager_GetAllSettings.
    ''' </summary>
    Public Function BeginDatalayer_ComponentSettingsManager_GetAllSettings(ByVal token As AuthenticationToken, ByVal instance As ComponentSettingsManager, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Datalayer_ComponentSettingsManager_GetAllSettings", New Object() {token, instance}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Must receive the IAsyncResult returned by the matching Begin call. EndInvoke blocks if the
    ''' call is still running and rethrows any failure here, which leaves token unchanged.
    ''' </summary>
    Public Function EndDatalayer_ComponentSettingsManager_GetAllSettings(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As ComponentSetting()
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),ComponentSetting())
    End Function
    
    ''' <summary>
    ''' Convenience overload that passes Nothing as userState, so the completed event's UserState is
    ''' Nothing.
    ''' </summary>
    Public Overloads Sub Datalayer_ComponentSettingsManager_GetAllSettingsAsync(ByVal token As AuthenticationToken, ByVal instance As ComponentSettingsManager)
        Me.Datalayer_ComponentSettingsManager_GetAllSettingsAsync(token, instance, Nothing)
    End Sub
    
    ''' <summary>
    ''' Uses the same lazy callback as SettingExists: the field is set once, then shared by every
    ''' GetAllSettings Async call on this instance.
    ''' </summary>
    Public Overloads Sub Datalayer_ComponentSettingsManager_GetAllSettingsAsync(ByVal token As AuthenticationToken, ByVal instance As ComponentSettingsManager, ByVal userState As Object)
        If (Me.Datalayer_ComponentSettingsManager_GetAllSettingsOperationCompleted Is Nothing) Then
            Me.Datalayer_ComponentSettingsManager_GetAllSettingsOperationCompleted = AddressOf Me.OnDatalayer_ComponentSettingsManager_GetAllSettingsOperationCompleted
        End If
        ' The token is captured in the argument array now, so changing the caller's variable after
        ' this call has no effect on the request in flight.
        Me.InvokeAsync("Datalayer_ComponentSettingsManager_GetAllSettings", New Object() {token, instance}, Me.Datalayer_ComponentSettingsManager_GetAllSettingsOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Raises GetAllSettingsCompleted only when a handler is attached, passing results, error,
    ''' cancellation and userState through unchanged.
    ''' </summary>
    Private Sub OnDatalayer_ComponentSettingsManager_GetAllSettingsOperationCompleted(ByVal arg As Object)
        If (Not (Me.Datalayer_ComponentSettingsManager_GetAllSettingsCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Datalayer_ComponentSettingsManager_GetAllSettingsCompleted(Me, New Datalayer_ComponentSettingsManager_GetAllSettingsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Login takes no token and has no ByRef parameters. It is the only operation here that creates
    ''' a token instead of refreshing one.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Login", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Overloads Function Login(ByVal username As String, ByVal password As String) As AuthenticationToken
        ' The request body carries username and password as plain string arguments, in that order.
        Dim results() As Object = Me.Invoke("Login", New Object() {username, password})
        ' The response array has a single element, the token. If the server sends none, this
        ' yields Nothing and later calls have no token to pass.
        Return CType(results(0),AuthenticationToken)
    End Function
    
    ''' <summary>
    ''' Begin half of Login. Pair it with EndLogin on the same IAsyncResult to get the token.
    ''' </summary>
    Public Function BeginLogin(ByVal username As String, ByVal password As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Login", New Object() {username, password}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Blocks until Login finishes and rethrows any SOAP or transport error raised during the call.
    ''' </summary>
    Public Function EndLogin(ByVal asyncResult As System.IAsyncResult) As AuthenticationToken
        Dim results() As Object = Me.EndInvoke(asyncResult)
        Return CType(results(0),AuthenticationToken)
    End Function
    
    ''' <summary>
    ''' Passes Nothing as userState, so LoginCompleted handlers cannot tell concurrent logins apart
    ''' by state.
    ''' </summary>
    Public Overloads Sub LoginAsync(ByVal username As String, ByVal password As String)
        Me.LoginAsync(username, password, Nothing)
    End Sub
    
    ''' <summary>
    ''' Event-based Login: the token is delivered through LoginCompleted rather than returned, so
    ''' code that needs it must wait for that event.
    ''' </summary>
    Public Overloads Sub LoginAsync(ByVal username As String, ByVal password As String, ByVal userState As Object)
        If (Me.LoginOperationCompleted Is Nothing) Then
            Me.LoginOperationCompleted = AddressOf Me.OnLoginOperationCompleted
        End If
        Me.InvokeAsync("Login", New Object() {username, password}, Me.LoginOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Turns the framework callback into LoginCompleted, skipping all work when no handler is
    ''' attached.
    ''' </summary>
    Private Sub OnLoginOperationCompleted(ByVal arg As Object)
        If (Not (Me.LoginCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent LoginCompleted(Me, New LoginCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Asks the server for a processor type by component name. The token is sent and read back here
    ''' in the same way as for the other ByRef operations.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/BusinessRules_AvailableProcess"& _ 
        "ors_GetOrderTaskProcessorType", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Overloads Function BusinessRules_AvailableProcessors_GetOrderTaskProcessorType(ByRef token As AuthenticationToken, ByVal ComponentName As String) As Type
        ' ComponentName is sent as given. An unknown or Nothing name is left to the server, and
        ' any fault the server reports is thrown from this call.
        Dim results() As Object = Me.Invoke("BusinessRules_AvailableProcessors_GetOrderTaskProcessorType", New Object() {token, ComponentName})
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Type)
    End Function
    
    ''' <summary>
    ''' Begin form. The updated token is only obtained by calling the End method with the returned
    ''' IAsyncResult.
    ''' </summary>
    Public Function BeginBusinessRules_AvailableProcessors_GetOrderTaskProcessorType(ByVal token As AuthenticationToken, ByVal ComponentName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("BusinessRules_AvailableProcessors_GetOrderTaskProcessorType", New Object() {token, ComponentName}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Reads the type from index 0 and the refreshed token from index 1 of the finished call's
    ''' results.
    ''' </summary>
    Public Function EndBusinessRules_AvailableProcessors_GetOrderTaskProcessorType(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Type
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Type)
    End Function
    
    ''' <summary>
    ''' Forwards to the full overload with a Nothing userState.
    ''' </summary>
    Public Overloads Sub BusinessRules_AvailableProcessors_GetOrderTaskProcessorTypeAsync(ByVal token As AuthenticationToken, ByVal ComponentName As String)
        Me.BusinessRules_AvailableProcessors_GetOrderTaskProcessorTypeAsync(token, ComponentName, Nothing)
    End Sub
    
    ''' <summary>
    ''' The callback field for this operation is filled on first use and kept for later calls.
    ''' </summary>
    Public Overloads Sub BusinessRules_AvailableProcessors_GetOrderTaskProcessorTypeAsync(ByVal token As AuthenticationToken, ByVal ComponentName As String, ByVal userState As Object)
        If (Me.BusinessRules_AvailableProcessors_GetOrderTaskProcessorTypeOperationCompleted Is Nothing) Then
            Me.BusinessRules_AvailableProcessors_GetOrderTaskProcessorTypeOperationCompleted = AddressOf Me.OnBusinessRules_AvailableProcessors_GetOrderTaskProcessorTypeOperationCompleted
        End If
        Me.InvokeAsync("BusinessRules_AvailableProcessors_GetOrderTaskProcessorType", New Object() {token, ComponentName}, Me.BusinessRules_AvailableProcessors_GetOrderTaskProcessorTypeOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Raises GetOrderTaskProcessorTypeCompleted only if someone subscribed. Error and Cancelled
    ''' travel inside the event arguments.
    ''' </summary>
    Private Sub OnBusinessRules_AvailableProcessors_GetOrderTaskProcessorTypeOperationCompleted(ByVal arg As Object)
        If (Not (Me.BusinessRules_AvailableProcessors_GetOrderTaskProcessorTypeCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent BusinessRules_AvailableProcessors_GetOrderTaskProcessorTypeCompleted(Me, New BusinessRules_AvailableProcessors_GetOrderTaskProcessorTypeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Returns the priority as a Byte, so the value is limited to the range 0 through 255.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/BusinessRules_AvailableProcess"& _ 
        "ors_GetOfferProcessorPriority", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Overloads Function BusinessRules_AvailableProcessors_GetOfferProcessorPriority(ByRef token As AuthenticationToken, ByVal ComponentName As String) As Byte
        Dim results() As Object = Me.Invoke("BusinessRules_AvailableProcessors_GetOfferProcessorPriority", New Object() {token, ComponentName})
        token = CType(results(1),AuthenticationToken)
        ' Converting Nothing to Byte gives 0 in VB, so a missing return element reads as priority
        ' 0 instead of throwing.
        Return CType(results(0),Byte)
    End Function
    
    ''' <summary>
    ''' Begin form of the priority lookup, taking the same token and component name.
    ''' </summary>
    Public Function BeginBusinessRules_AvailableProcessors_GetOfferProcessorPriority(ByVal token As AuthenticationToken, ByVal ComponentName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("BusinessRules_AvailableProcessors_GetOfferProcessorPriority", New Object() {token, ComponentName}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Same layout as the blocking call: the priority is at index 0 and the token at index 1. A
    ''' missing priority likewise becomes 0.
    ''' </summary>
    Public Function EndBusinessRules_AvailableProcessors_GetOfferProcessorPriority(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Byte
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Byte)
    End Function
    
    ''' <summary>
    ''' Forwards with a Nothing userState.
    ''' </summary>
    Public Overloads Sub BusinessRules_AvailableProcessors_GetOfferProcessorPriorityAsync(ByVal token As AuthenticationToken, ByVal ComponentName As String)
        Me.BusinessRules_AvailableProcessors_GetOfferProcessorPriorityAsync(token, ComponentName, Nothing)
    End Sub
    
    ''' <summary>
    ''' Lazily wires the completion callback, then queues the call. Distinct userState objects are
    ''' needed for overlapping calls.
    ''' </summary>
    Public Overloads Sub BusinessRules_AvailableProcessors_GetOfferProcessorPriorityAsync(ByVal token As AuthenticationToken, ByVal ComponentName As String, ByVal userState As Object)
        If (Me.BusinessRules_AvailableProcessors_GetOfferProcessorPriorityOperationCompleted Is Nothing) Then
            Me.BusinessRules_AvailableProcessors_GetOfferProcessorPriorityOperationCompleted = AddressOf Me.OnBusinessRules_AvailableProcessors_GetOfferProcessorPriorityOperationCompleted
        End If
        Me.InvokeAsync("BusinessRules_AvailableProcessors_GetOfferProcessorPriority", New Object() {token, ComponentName}, Me.BusinessRules_AvailableProcessors_GetOfferProcessorPriorityOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Raises GetOfferProcessorPriorityCompleted when a handler exists, and otherwise discards the
    ''' outcome.
    ''' </summary>
    Private Sub OnBusinessRules_AvailableProcessors_GetOfferProcessorPriorityOperationCompleted(ByVal arg As Object)
        If (Not (Me.BusinessRules_AvailableProcessors_GetOfferProcessorPriorityCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent BusinessRules_AvailableProcessors_GetOfferProcessorPriorityCompleted(Me, New BusinessRules_AvailableProcessors_GetOfferProcessorPriorityCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Sends only the token. The Boolean is the result value reported by the server.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/BusinessRules_AvailableProcess"& _ 
        "ors_UpdateOfferPriorities", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Overloads Function BusinessRules_AvailableProcessors_UpdateOfferPriorities(ByRef token As AuthenticationToken) As Boolean
        ' Even with a one-element request, the response puts the result at 0 and the refreshed
        ' token at 1.
        Dim results() As Object = Me.Invoke("BusinessRules_AvailableProcessors_UpdateOfferPriorities", New Object() {token})
        token = CType(results(1),AuthenticationToken)
        ' A missing Boolean element converts to False, which looks the same as a reported False
        ' result.
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Begin form that takes just the token plus the callback and state.
    ''' </summary>
    Public Function BeginBusinessRules_AvailableProcessors_UpdateOfferPriorities(ByVal token As AuthenticationToken, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("BusinessRules_AvailableProcessors_UpdateOfferPriorities", New Object() {token}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Reads the Boolean and the new token once the call is done, and rethrows any error from it.
    ''' </summary>
    Public Function EndBusinessRules_AvailableProcessors_UpdateOfferPriorities(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Forwards with a Nothing userState.
    ''' </summary>
    Public Overloads Sub BusinessRules_AvailableProcessors_UpdateOfferPrioritiesAsync(ByVal token As AuthenticationToken)
        Me.BusinessRules_AvailableProcessors_UpdateOfferPrioritiesAsync(token, Nothing)
    End Sub
    
    ''' <summary>
    ''' Wires the cached callback on first use, then starts the call with only the token as
    ''' argument.
    ''' </summary>
    Public Overloads Sub BusinessRules_AvailableProcessors_UpdateOfferPrioritiesAsync(ByVal token As AuthenticationToken, ByVal userState As Object)
        If (Me.BusinessRules_AvailableProcessors_UpdateOfferPrioritiesOperationCompleted Is Nothing) Then
            Me.BusinessRules_AvailableProcessors_UpdateOfferPrioritiesOperationCompleted = AddressOf Me.OnBusinessRules_AvailableProcessors_UpdateOfferPrioritiesOperationCompleted
        End If
        Me.InvokeAsync("BusinessRules_AvailableProcessors_UpdateOfferPriorities", New Object() {token}, Me.BusinessRules_AvailableProcessors_UpdateOfferPrioritiesOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Raises UpdateOfferPrioritiesCompleted only when a handler is attached.
    ''' </summary>
    Private Sub OnBusinessRules_AvailableProcessors_UpdateOfferPrioritiesOperationCompleted(ByVal arg As Object)
        If (Not (Me.BusinessRules_AvailableProcessors_UpdateOfferPrioritiesCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent BusinessRules_AvailableProcessors_UpdateOfferPrioritiesCompleted(Me, New BusinessRules_AvailableProcessors_UpdateOfferPrioritiesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Sends a caller-built Workflow together with TaskContext c. Both are serialized into the
    ''' request, and only the result and token are read back, so changes the server makes to them
    ''' never reach these local objects.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/BusinessRules_Workflow_Run", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Overloads Function BusinessRules_Workflow_Run(ByRef token As AuthenticationToken, ByVal instance As Workflow, ByVal c As TaskContext) As Boolean
        ' The order token, instance, c must match the operation's parameter order, because the
        ' array is mapped to the request by position.
        Dim results() As Object = Me.Invoke("BusinessRules_Workflow_Run", New Object() {token, instance, c})
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Begin form. instance and c are serialized when the request is sent.
    ''' </summary>
    Public Function BeginBusinessRules_Workflow_Run(ByVal token As AuthenticationToken, ByVal instance As Workflow, ByVal c As TaskContext, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("BusinessRules_Workflow_Run", New Object() {token, instance, c}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Returns the run result from index 0 and stores the refreshed token from index 1.
    ''' </summary>
    Public Function EndBusinessRules_Workflow_Run(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Forwards with a Nothing userState.
    ''' </summary>
    Public Overloads Sub BusinessRules_Workflow_RunAsync(ByVal token As AuthenticationToken, ByVal instance As Workflow, ByVal c As TaskContext)
        Me.BusinessRules_Workflow_RunAsync(token, instance, c, Nothing)
    End Sub
    
    ''' <summary>
    ''' Uses the same lazily cached callback as the other Async methods, then queues the run.
    ''' </summary>
    Public Overloads Sub BusinessRules_Workflow_RunAsync(ByVal token As AuthenticationToken, ByVal instance As Workflow, ByVal c As TaskContext, ByVal userState As Object)
        If (Me.BusinessRules_Workflow_RunOperationCompleted Is Nothing) Then
            Me.BusinessRules_Workflow_RunOperationCompleted = AddressOf Me.OnBusinessRules_Workflow_RunOperationCompleted
        End If
        Me.InvokeAsync("BusinessRules_Workflow_Run", New Object() {token, instance, c}, Me.BusinessRules_Workflow_RunOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Raises RunCompleted only for attached handlers, passing through the error and cancelled
    ''' state.
    ''' </summary>
    Private Sub OnBusinessRules_Workflow_RunOperationCompleted(ByVal arg As Object)
        If (Not (Me.BusinessRules_Workflow_RunCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent BusinessRules_Workflow_RunCompleted(Me, New BusinessRules_Workflow_RunCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Names the workflow by its bvin string instead of sending a Workflow object. Note that the
    ''' argument order here is token, c, bvin.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/BusinessRules_Workflow_RunByBvi"& _ 
        "n", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Overloads Function BusinessRules_Workflow_RunByBvin(ByRef token As AuthenticationToken, ByVal c As TaskContext, ByVal bvin As String) As Boolean
        ' The bvin is sent unchecked. A fault from the server surfaces as an exception before
        ' token is updated.
        Dim results() As Object = Me.Invoke("BusinessRules_Workflow_RunByBvin", New Object() {token, c, bvin})
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Begin form, with the same token, c, bvin order as the blocking call.
    ''' </summary>
    Public Function BeginBusinessRules_Workflow_RunByBvin(ByVal token As AuthenticationToken, ByVal c As TaskContext, ByVal bvin As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("BusinessRules_Workflow_RunByBvin", New Object() {token, c, bvin}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Reads the Boolean and the token in the same positions as the blocking call.
    ''' </summary>
    Public Function EndBusinessRules_Workflow_RunByBvin(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Forwards with a Nothing userState.
    ''' </summary>
    Public Overloads Sub BusinessRules_Workflow_RunByBvinAsync(ByVal token As AuthenticationToken, ByVal c As TaskContext, ByVal bvin As String)
        Me.BusinessRules_Workflow_RunByBvinAsync(token, c, bvin, Nothing)
    End Sub
    
    ''' <summary>
    ''' Wires the callback once, then starts the call with the same argument order as the blocking
    ''' call.
    ''' </summary>
    Public Overloads Sub BusinessRules_Workflow_RunByBvinAsync(ByVal token As AuthenticationToken, ByVal c As TaskContext, ByVal bvin As String, ByVal userState As Object)
        If (Me.BusinessRules_Workflow_RunByBvinOperationCompleted Is Nothing) Then
            Me.BusinessRules_Workflow_RunByBvinOperationCompleted = AddressOf Me.OnBusinessRules_Workflow_RunByBvinOperationCompleted
        End If
        Me.InvokeAsync("BusinessRules_Workflow_RunByBvin", New Object() {token, c, bvin}, Me.BusinessRules_Workflow_RunByBvinOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Raises RunByBvinCompleted when a handler is subscribed.
    ''' </summary>
    Private Sub OnBusinessRules_Workflow_RunByBvinOperationCompleted(ByVal arg As Object)
        If (Not (Me.BusinessRules_Workflow_RunByBvinCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent BusinessRules_Workflow_RunByBvinCompleted(Me, New BusinessRules_Workflow_RunByBvinCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Selects the workflow by workflowName and otherwise behaves like RunByBvin.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/BusinessRules_Workflow_RunByNam"& _ 
        "e", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Overloads Function BusinessRules_Workflow_RunByName(ByRef token As AuthenticationToken, ByVal c As TaskContext, ByVal workflowName As String) As Boolean
        ' Sends token, c and workflowName in that order. A missing result element becomes False
        ' after conversion.
        Dim results() As Object = Me.Invoke("BusinessRules_Workflow_RunByName", New Object() {token, c, workflowName})
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Begin form. Use the End method with this IAsyncResult to get the result and the new token.
    ''' </summary>
    Public Function BeginBusinessRules_Workflow_RunByName(ByVal token As AuthenticationToken, ByVal c As TaskContext, ByVal workflowName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("BusinessRules_Workflow_RunByName", New Object() {token, c, workflowName}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Ends RunByName with the Boolean at index 0 and the replacement token at index 1, as in every
    ''' other End method here that carries a token.
    ''' </summary>
    Public Function EndBusinessRules_Workflow_RunByName(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
End Class
