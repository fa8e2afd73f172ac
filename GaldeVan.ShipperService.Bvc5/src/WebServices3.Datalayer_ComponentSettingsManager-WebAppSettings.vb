Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

'The operations of WebServices3 whose bodies were lost between the pieces of the generated proxy.
'Their callback fields, events, EventArgs classes and delegates stand in the other pieces.
Partial Public Class WebServices3
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Datalayer_ComponentSettingsManager_ClearAllSettings", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Datalayer_ComponentSettingsManager_ClearAllSettings(ByRef token As AuthenticationToken, ByVal instance As ComponentSettingsManager) As Boolean
        ' Invoke serializes this array by position against the SOAP description of the attributed
        ' method with the same name, sends it, and blocks until the reply arrives. A SOAP fault or
        ' transport failure is thrown from here, before the next line runs, so the caller's token
        ' stays as it was.
        Dim results() As Object = Me.Invoke("Datalayer_ComponentSettingsManager_ClearAllSettings", New Object() {token, instance})
        ' The reply array holds the return value at index 0 and the ByRef parameters after it in
        ' declaration order. Token is the only ByRef parameter, so its returned copy is at index 1
        ' and overwrites the caller's variable. Adding another ByRef parameter before token would
        ' shift this index.
        token = CType(results(1),AuthenticationToken)
        ' The Boolean is unboxed from slot 0. Under VB conversion rules, a Nothing in that slot
        ' becomes False instead of raising an error.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginDatalayer_ComponentSettingsManager_ClearAllSettings(ByVal token As AuthenticationToken, ByVal instance As ComponentSettingsManager, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Sends the same request without blocking and returns at once. Token is passed ByVal here,
        ' so the caller's variable is not refreshed until the matching End method runs with this
        ' IAsyncResult.
        Return Me.BeginInvoke("Datalayer_ComponentSettingsManager_ClearAllSettings", New Object() {token, instance}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndDatalayer_ComponentSettingsManager_ClearAllSettings(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' EndInvoke waits if the request started by the Begin method is still running, and it
        ' rethrows any fault or transport error from that request. The asyncResult must be the one
        ' that Begin returned.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        ' The slot layout is the same as in the synchronous call: the service's token is at index
        ' 1 and goes back through the ByRef parameter.
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Datalayer_ComponentSettingsManager_ClearAllSettingsAsync(ByVal token As AuthenticationToken, ByVal instance As ComponentSettingsManager)
        ' Forwards Nothing as userState, so completion handlers see Nothing in UserState for calls
        ' made through this overload.
        Me.Datalayer_ComponentSettingsManager_ClearAllSettingsAsync(token, instance, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Datalayer_ComponentSettingsManager_ClearAllSettingsAsync(ByVal token As AuthenticationToken, ByVal instance As ComponentSettingsManager, ByVal userState As Object)
        ' The completion delegate is created on the first asynchronous call and kept in a field.
        ' Later calls reuse it instead of building a new delegate each time.
        If (Me.Datalayer_ComponentSettingsManager_ClearAllSettingsOperationCompleted Is Nothing) Then
            Me.Datalayer_ComponentSettingsManager_ClearAllSettingsOperationCompleted = AddressOf Me.OnDatalayer_ComponentSettingsManager_ClearAllSettingsOperationCompleted
        End If
        ' InvokeAsync captures the caller's synchronization context and returns immediately. When
        ' the request finishes, it posts the stored delegate back to that context. A non-Nothing
        ' userState that is still held by another pending call on this proxy is rejected.
        Me.InvokeAsync("Datalayer_ComponentSettingsManager_ClearAllSettings", New Object() {token, instance}, Me.Datalayer_ComponentSettingsManager_ClearAllSettingsOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Runs once per InvokeAsync call, whether the call succeeded, failed or was cancelled. It
    ''' converts the library's generic completion arguments into the operation-specific EventArgs
    ''' type.
    ''' </summary>
    Private Sub OnDatalayer_ComponentSettingsManager_ClearAllSettingsOperationCompleted(ByVal arg As Object)
        ' ClearAllSettingsCompletedEvent is the backing delegate that VB creates for the event.
        ' With no subscriber, no EventArgs are built and the outcome, including any error, goes
        ' nowhere.
        If (Not (Me.Datalayer_ComponentSettingsManager_ClearAllSettingsCompletedEvent) Is Nothing) Then
            ' The callback parameter is typed Object, but InvokeAsync passes an
            ' InvokeCompletedEventArgs, which this cast recovers.
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Results has the synchronous layout, with the Boolean at 0 and the token at 1. When
            ' Error is set or Cancelled is true, Results may be Nothing, so subscribers should
            ' check those two first.
            RaiseEvent Datalayer_ComponentSettingsManager_ClearAllSettingsCompleted(Me, New Datalayer_ComponentSettingsManager_ClearAllSettingsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Datalayer_ComponentSettingsManager_GetAllSettingsLists", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Datalayer_ComponentSettingsManager_GetAllSettingsLists(ByRef token As AuthenticationToken, ByVal instance As ComponentSettingsManager) As <System.Xml.Serialization.XmlArrayItemAttribute(NestingLevel:=1),  _
            System.Xml.Serialization.XmlArrayItemAttribute("ArrayOfComponentSettingListItem")> ComponentSettingListItem()()
        ' The wire parameters match the clear operation: token first, then instance. Their order
        ' here must follow the attributed method's signature.
        Dim results() As Object = Me.Invoke("Datalayer_ComponentSettingsManager_GetAllSettingsLists", New Object() {token, instance})
        ' The refreshed token from slot 1 replaces the caller's copy before the list data is
        ' returned.
        token = CType(results(1),AuthenticationToken)
        ' Slot 0 holds a jagged array with one inner array per settings list. The return attribute
        ' names each inner XML array ArrayOfComponentSettingListItem. For example, two lists of
        ' three items and one item give an outer length of 2 and inner lengths of 3 and 1. A
        ' Nothing slot casts to Nothing, not to an empty array.
        Return CType(results(0),ComponentSettingListItem()())
    End Function
    
    '''<remarks/>
    Public Function BeginDatalayer_ComponentSettingsManager_GetAllSettingsLists(ByVal token As AuthenticationToken, ByVal instance As ComponentSettingsManager, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' The non-blocking form takes only the values to send plus the callback and asyncState.
        ' The lists and the new token are available only from
        ' EndDatalayer_ComponentSettingsManager_GetAllSettingsLists.
        Return Me.BeginInvoke("Datalayer_ComponentSettingsManager_GetAllSettingsLists", New Object() {token, instance}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndDatalayer_ComponentSettingsManager_GetAllSettingsLists(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As ComponentSettingListItem()()
        ' Blocks until the reply for this asyncResult is deserialized and rethrows any failure
        ' from it.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        ' The cast is the same jagged-array cast as in the synchronous call, so both paths give
        ' callers the same shape of data.
        Return CType(results(0),ComponentSettingListItem()())
    End Function
    
    '''<remarks/>
    Public Overloads Sub Datalayer_ComponentSettingsManager_GetAllSettingsListsAsync(ByVal token As AuthenticationToken, ByVal instance As ComponentSettingsManager)
        ' Convenience overload that forwards Nothing as the per-call state.
        Me.Datalayer_ComponentSettingsManager_GetAllSettingsListsAsync(token, instance, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Datalayer_ComponentSettingsManager_GetAllSettingsListsAsync(ByVal token As AuthenticationToken, ByVal instance As ComponentSettingsManager, ByVal userState As Object)
        ' This operation's completion delegate is cached separately from those of the other
        ' operations, so each event is raised only for its own calls.
        If (Me.Datalayer_ComponentSettingsManager_GetAllSettingsListsOperationCompleted Is Nothing) Then
            Me.Datalayer_ComponentSettingsManager_GetAllSettingsListsOperationCompleted = AddressOf Me.OnDatalayer_ComponentSettingsManager_GetAllSettingsListsOperationCompleted
        End If
        ' A new parameter array is built for every call, so concurrent requests never share
        ' argument storage.
        Me.InvokeAsync("Datalayer_ComponentSettingsManager_GetAllSettingsLists", New Object() {token, instance}, Me.Datalayer_ComponentSettingsManager_GetAllSettingsListsOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Turns a finished GetAllSettingsLists request into its typed completed event.
    ''' </summary>
    Private Sub OnDatalayer_ComponentSettingsManager_GetAllSettingsListsOperationCompleted(ByVal arg As Object)
        ' Skips all work when no handler is attached to the GetAllSettingsLists completed event.
        If (Not (Me.Datalayer_ComponentSettingsManager_GetAllSettingsListsCompletedEvent) Is Nothing) Then
            ' Recovers the library's completion data from the Object-typed callback argument.
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The jagged list array, when present, is Results(0) and the token is Results(1).
            ' Error, Cancelled and UserState pass through unchanged for the subscriber to inspect.
            RaiseEvent Datalayer_ComponentSettingsManager_GetAllSettingsListsCompleted(Me, New Datalayer_ComponentSettingsManager_GetAllSettingsListsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Datalayer_ComponentSettingsManager_GetSettingList", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Datalayer_ComponentSettingsManager_GetSettingList(ByRef token As AuthenticationToken, ByVal instance As ComponentSettingsManager, ByVal listName As String) As ComponentSettingListItem()
        ' listName goes in third place, after token and instance. The array order must match the
        ' parameter order of the attributed method, because values are matched by position, not by
        ' name.
        Dim results() As Object = Me.Invoke("Datalayer_ComponentSettingsManager_GetSettingList", New Object() {token, instance, listName})
        ' Token is written back from slot 1 even though the payload is a single list.
        token = CType(results(1),AuthenticationToken)
        ' Unlike GetAllSettingsLists, the reply is one flat array holding the items of the named
        ' list. An empty list and a Nothing slot stay distinct after this cast.
        Return CType(results(0),ComponentSettingListItem())
    End Function
    
    '''<remarks/>
    Public Function BeginDatalayer_ComponentSettingsManager_GetSettingList(ByVal token As AuthenticationToken, ByVal instance As ComponentSettingsManager, ByVal listName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Begin adds callback and asyncState after the three sent values. Those two stay local and
        ' only steer completion.
        Return Me.BeginInvoke("Datalayer_ComponentSettingsManager_GetSettingList", New Object() {token, instance, listName}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndDatalayer_ComponentSettingsManager_GetSettingList(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As ComponentSettingListItem()
        ' Must receive the IAsyncResult from
        ' BeginDatalayer_ComponentSettingsManager_GetSettingList. Errors raised during the request
        ' appear here.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        ' Returns the flat item array, matching the synchronous form.
        Return CType(results(0),ComponentSettingListItem())
    End Function
    
    '''<remarks/>
    Public Overloads Sub Datalayer_ComponentSettingsManager_GetSettingListAsync(ByVal token As AuthenticationToken, ByVal instance As ComponentSettingsManager, ByVal listName As String)
        ' Forwards with Nothing as userState, keeping listName in its third position.
        Me.Datalayer_ComponentSettingsManager_GetSettingListAsync(token, instance, listName, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Datalayer_ComponentSettingsManager_GetSettingListAsync(ByVal token As AuthenticationToken, ByVal instance As ComponentSettingsManager, ByVal listName As String, ByVal userState As Object)
        ' Lazily binds this operation's completion delegate on first use.
        If (Me.Datalayer_ComponentSettingsManager_GetSettingListOperationCompleted Is Nothing) Then
            Me.Datalayer_ComponentSettingsManager_GetSettingListOperationCompleted = AddressOf Me.OnDatalayer_ComponentSettingsManager_GetSettingListOperationCompleted
        End If
        ' The same three values go out asynchronously. The stored delegate receives the outcome on
        ' the captured synchronization context.
        Me.InvokeAsync("Datalayer_ComponentSettingsManager_GetSettingList", New Object() {token, instance, listName}, Me.Datalayer_ComponentSettingsManager_GetSettingListOperationCompleted, userState)
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Datalayer_ComponentSettingsManager_SaveSetting", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Datalayer_ComponentSettingsManager_SaveSetting(ByRef token As AuthenticationToken, ByVal instance As ComponentSettingsManager, ByVal s As ComponentSetting) As Boolean
        ' The ComponentSetting argument s is serialized whole by XmlSerializer, so only its public
        ' readable and writable members reach the service.
        Dim results() As Object = Me.Invoke("Datalayer_ComponentSettingsManager_SaveSetting", New Object() {token, instance, s})
        ' The service's token replaces the caller's token after a successful save.
        token = CType(results(1),AuthenticationToken)
        ' The Boolean outcome of the save is read from slot 0.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginDatalayer_ComponentSettingsManager_SaveSetting(ByVal token As AuthenticationToken, ByVal instance As ComponentSettingsManager, ByVal s As ComponentSetting, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' The setting object is placed in the parameter array now, but it is serialized when the
        ' request is written. The caller should leave s unchanged until the call completes.
        Return Me.BeginInvoke("Datalayer_ComponentSettingsManager_SaveSetting", New Object() {token, instance, s}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndDatalayer_ComponentSettingsManager_SaveSetting(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' EndInvoke rethrows a fault from the save instead of returning False for it.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        ' A False here is a value the service returned, not a transport failure, because failures
        ' throw instead.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Datalayer_ComponentSettingsManager_SaveSettingAsync(ByVal token As AuthenticationToken, ByVal instance As ComponentSettingsManager, ByVal s As ComponentSetting)
        ' Passes Nothing as userState, so the completed event gets Nothing in UserState.
        Me.Datalayer_ComponentSettingsManager_SaveSettingAsync(token, instance, s, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Datalayer_ComponentSettingsManager_SaveSettingAsync(ByVal token As AuthenticationToken, ByVal instance As ComponentSettingsManager, ByVal s As ComponentSetting, ByVal userState As Object)
        ' Caches the SaveSetting completion delegate on the first asynchronous save.
        If (Me.Datalayer_ComponentSettingsManager_SaveSettingOperationCompleted Is Nothing) Then
            Me.Datalayer_ComponentSettingsManager_SaveSettingOperationCompleted = AddressOf Me.OnDatalayer_ComponentSettingsManager_SaveSettingOperationCompleted
        End If
        ' Queues the save and returns immediately. The result arrives only through the SaveSetting
        ' completed event.
        Me.InvokeAsync("Datalayer_ComponentSettingsManager_SaveSetting", New Object() {token, instance, s}, Me.Datalayer_ComponentSettingsManager_SaveSettingOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Called by the protocol layer when an asynchronous save finishes.
    ''' </summary>
    Private Sub OnDatalayer_ComponentSettingsManager_SaveSettingOperationCompleted(ByVal arg As Object)
        ' Without subscribers, the save still happens on the service, but its result and any error
        ' are ignored.
        If (Not (Me.Datalayer_ComponentSettingsManager_SaveSettingCompletedEvent) Is Nothing) Then
            ' Converts the untyped callback argument into the library's completion data.
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The Boolean save result is at Results(0) and the token at Results(1). Both may be
            ' absent when Error or Cancelled reports a failed or aborted call.
            RaiseEvent Datalayer_ComponentSettingsManager_SaveSettingCompleted(Me, New Datalayer_ComponentSettingsManager_SaveSettingCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Datalayer_ComponentSettingsManager_SaveSetting_ByValues", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Datalayer_ComponentSettingsManager_SaveSetting_ByValues(ByRef token As AuthenticationToken, ByVal instance As ComponentSettingsManager, ByVal settingName As String, ByVal value As String, ByVal developerId As String, ByVal ComponentType As String, ByVal ComponentSubType As String) As Boolean
        ' Seven values are sent by position: index 0 token, 1 instance, 2 settingName, 3 value, 4
        ' developerId, 5 ComponentType, 6 ComponentSubType. Reordering either the array or the
        ' signature without the other would send values under the wrong element names.
        Dim results() As Object = Me.Invoke("Datalayer_ComponentSettingsManager_SaveSetting_ByValues", New Object() {token, instance, settingName, value, developerId, ComponentType, ComponentSubType})
        ' Even with seven inputs, token is the only ByRef parameter, so its reply copy is still at
        ' index 1.
        token = CType(results(1),AuthenticationToken)
        ' Slot 0 carries the service's Boolean answer for this field-by-field save.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginDatalayer_ComponentSettingsManager_SaveSetting_ByValues(ByVal token As AuthenticationToken, ByVal instance As ComponentSettingsManager, ByVal settingName As String, ByVal value As String, ByVal developerId As String, ByVal ComponentType As String, ByVal ComponentSubType As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' The Begin form appends callback and asyncState after the seven sent values. Those last
        ' two are not sent.
        Return Me.BeginInvoke("Datalayer_ComponentSettingsManager_SaveSetting_ByValues", New Object() {token, instance, settingName, value, developerId, ComponentType, ComponentSubType}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndDatalayer_ComponentSettingsManager_SaveSetting_ByValues(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' Waits for and unpacks the reply of the matching Begin call. A failed request throws
        ' here.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        ' The refreshed token comes back through the ByRef parameter, exactly as in the
        ' synchronous call.
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Datalayer_ComponentSettingsManager_SaveSetting_ByValuesAsync(ByVal token As AuthenticationToken, ByVal instance As ComponentSettingsManager, ByVal settingName As String, ByVal value As String, ByVal developerId As String, ByVal ComponentType As String, ByVal ComponentSubType As String)
        ' Adds Nothing as the eighth argument, userState, and delegates to the full overload.
        Me.Datalayer_ComponentSettingsManager_SaveSetting_ByValuesAsync(token, instance, settingName, value, developerId, ComponentType, ComponentSubType, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Datalayer_ComponentSettingsManager_SaveSetting_ByValuesAsync(ByVal token As AuthenticationToken, ByVal instance As ComponentSettingsManager, ByVal settingName As String, ByVal value As String, ByVal developerId As String, ByVal ComponentType As String, ByVal ComponentSubType As String, ByVal userState As Object)
        ' Binds the completion delegate for this operation only once, on the first call.
        If (Me.Datalayer_ComponentSettingsManager_SaveSetting_ByValuesOperationCompleted Is Nothing) Then
            Me.Datalayer_ComponentSettingsManager_SaveSetting_ByValuesOperationCompleted = AddressOf Me.OnDatalayer_ComponentSettingsManager_SaveSetting_ByValuesOperationCompleted
        End If
        ' The seven-element array is rebuilt for each call in the same order as the synchronous
        ' form, so both paths send the same message.
        Me.InvokeAsync("Datalayer_ComponentSettingsManager_SaveSetting_ByValues", New Object() {token, instance, settingName, value, developerId, ComponentType, ComponentSubType}, Me.Datalayer_ComponentSettingsManager_SaveSetting_ByValuesOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Raises the SaveSetting_ByValues completed event from the library's completion data.
    ''' </summary>
    Private Sub OnDatalayer_ComponentSettingsManager_SaveSetting_ByValuesOperationCompleted(ByVal arg As Object)
        ' Checks for subscribers first, so the EventArgs object is built only when someone will
        ' receive it.
        If (Not (Me.Datalayer_ComponentSettingsManager_SaveSetting_ByValuesCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The Boolean result is at Results(0). Error, Cancelled and UserState come from the
            ' finished InvokeAsync call.
            RaiseEvent Datalayer_ComponentSettingsManager_SaveSetting_ByValuesCompleted(Me, New Datalayer_ComponentSettingsManager_SaveSetting_ByValuesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Marketing_Sale_AddProduct", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Marketing_Sale_AddProduct(ByRef token As AuthenticationToken, ByVal instance As Sale, ByVal bvin As String) As Boolean
        ' Sends token, the Sale instance and bvin as three positional values. bvin is passed
        ' through as given, with no check here.
        Dim results() As Object = Me.Invoke("Marketing_Sale_AddProduct", New Object() {token, instance, bvin})
        ' The reply's token replaces the caller's token before the Boolean is returned.
        token = CType(results(1),AuthenticationToken)
        ' Slot 0 holds the service's Boolean for adding the product.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginMarketing_Sale_AddProduct(ByVal token As AuthenticationToken, ByVal instance As Sale, ByVal bvin As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Non-blocking start. The token is not refreshed until EndMarketing_Sale_AddProduct is
        ' called.
        Return Me.BeginInvoke("Marketing_Sale_AddProduct", New Object() {token, instance, bvin}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndMarketing_Sale_AddProduct(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' Rethrows any fault raised while adding the product.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Marketing_Sale_AddProductAsync(ByVal token As AuthenticationToken, ByVal instance As Sale, ByVal bvin As String)
        ' Short overload with Nothing for userState.
        Me.Marketing_Sale_AddProductAsync(token, instance, bvin, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Marketing_Sale_AddProductAsync(ByVal token As AuthenticationToken, ByVal instance As Sale, ByVal bvin As String, ByVal userState As Object)
        ' Lazily creates the AddProduct completion delegate.
        If (Me.Marketing_Sale_AddProductOperationCompleted Is Nothing) Then
            Me.Marketing_Sale_AddProductOperationCompleted = AddressOf Me.OnMarketing_Sale_AddProductOperationCompleted
        End If
        ' Queues the request. Its outcome is delivered through
        ' OnMarketing_Sale_AddProductOperationCompleted on the captured context.
        Me.InvokeAsync("Marketing_Sale_AddProduct", New Object() {token, instance, bvin}, Me.Marketing_Sale_AddProductOperationCompleted, userState)
    End Sub
    
    Private Sub OnMarketing_Sale_AddProductOperationCompleted(ByVal arg As Object)
        ' Skips raising the event when nothing listens for AddProduct completion.
        If (Not (Me.Marketing_Sale_AddProductCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The Boolean is at Results(0) and the token at Results(1). Check Error and Cancelled
            ' before reading them.
            RaiseEvent Marketing_Sale_AddProductCompleted(Me, New Marketing_Sale_AddProductCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Marketing_Sale_RemoveProduct", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Marketing_Sale_RemoveProduct(ByRef token As AuthenticationToken, ByVal instance As Sale, ByVal bvin As String) As Boolean
        ' Same three-value shape as AddProduct: token, the Sale instance and bvin, in that order.
        Dim results() As Object = Me.Invoke("Marketing_Sale_RemoveProduct", New Object() {token, instance, bvin})
        token = CType(results(1),AuthenticationToken)
        ' Slot 0 holds the service's Boolean answer for the removal.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginMarketing_Sale_RemoveProduct(ByVal token As AuthenticationToken, ByVal instance As Sale, ByVal bvin As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' The Begin form sends the same three values and keeps callback and asyncState local.
        Return Me.BeginInvoke("Marketing_Sale_RemoveProduct", New Object() {token, instance, bvin}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndMarketing_Sale_RemoveProduct(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' Completes the removal started by BeginMarketing_Sale_RemoveProduct and surfaces any
        ' error from it.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Marketing_Sale_RemoveProductAsync(ByVal token As AuthenticationToken, ByVal instance As Sale, ByVal bvin As String)
        ' Forwards Nothing as userState.
        Me.Marketing_Sale_RemoveProductAsync(token, instance, bvin, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Marketing_Sale_RemoveProductAsync(ByVal token As AuthenticationToken, ByVal instance As Sale, ByVal bvin As String, ByVal userState As Object)
        ' The RemoveProduct completion delegate is stored on first use and reused afterwards.
        If (Me.Marketing_Sale_RemoveProductOperationCompleted Is Nothing) Then
            Me.Marketing_Sale_RemoveProductOperationCompleted = AddressOf Me.OnMarketing_Sale_RemoveProductOperationCompleted
        End If
        ' Sends the removal asynchronously, with userState available to tell overlapping calls
        ' apart.
        Me.InvokeAsync("Marketing_Sale_RemoveProduct", New Object() {token, instance, bvin}, Me.Marketing_Sale_RemoveProductOperationCompleted, userState)
    End Sub
    
    Private Sub OnMarketing_Sale_RemoveProductOperationCompleted(ByVal arg As Object)
        ' Does nothing when the RemoveProduct completed event has no handler.
        If (Not (Me.Marketing_Sale_RemoveProductCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Builds the operation-specific EventArgs from the Results, Error, Cancelled and
            ' UserState of the finished call.
            RaiseEvent Marketing_Sale_RemoveProductCompleted(Me, New Marketing_Sale_RemoveProductCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Marketing_Sale_ClearProducts", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Marketing_Sale_ClearProducts(ByRef token As AuthenticationToken, ByVal instance As Sale) As Boolean
        ' Only token and instance are sent, because clearing products takes no identifier. The
        ' parameter array therefore has two elements.
        Dim results() As Object = Me.Invoke("Marketing_Sale_ClearProducts", New Object() {token, instance})
        token = CType(results(1),AuthenticationToken)
        ' The service's Boolean for the clear operation, from slot 0.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginMarketing_Sale_ClearProducts(ByVal token As AuthenticationToken, ByVal instance As Sale, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Starts the clear without blocking. The outcome is read with
        ' EndMarketing_Sale_ClearProducts.
        Return Me.BeginInvoke("Marketing_Sale_ClearProducts", New Object() {token, instance}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndMarketing_Sale_ClearProducts(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' Blocks until the clear finishes and rethrows any failure.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Marketing_Sale_ClearProductsAsync(ByVal token As AuthenticationToken, ByVal instance As Sale)
        ' Delegates with Nothing as userState.
        Me.Marketing_Sale_ClearProductsAsync(token, instance, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Marketing_Sale_ClearProductsAsync(ByVal token As AuthenticationToken, ByVal instance As Sale, ByVal userState As Object)
        ' Creates the ClearProducts completion delegate on the first asynchronous call.
        If (Me.Marketing_Sale_ClearProductsOperationCompleted Is Nothing) Then
            Me.Marketing_Sale_ClearProductsOperationCompleted = AddressOf Me.OnMarketing_Sale_ClearProductsOperationCompleted
        End If
        ' The two-element array mirrors the synchronous call.
        Me.InvokeAsync("Marketing_Sale_ClearProducts", New Object() {token, instance}, Me.Marketing_Sale_ClearProductsOperationCompleted, userState)
    End Sub
    
    Private Sub OnMarketing_Sale_ClearProductsOperationCompleted(ByVal arg As Object)
        ' Without subscribers, the result of the clear is discarded.
        If (Not (Me.Marketing_Sale_ClearProductsCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The Boolean is at Results(0) and the token at Results(1) when the call neither
            ' failed nor was cancelled.
            RaiseEvent Marketing_Sale_ClearProductsCompleted(Me, New Marketing_Sale_ClearProductsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Marketing_Sale_AddCategory", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Marketing_Sale_AddCategory(ByRef token As AuthenticationToken, ByVal instance As Sale, ByVal bvin As String) As Boolean
        ' Sends token, the Sale instance and the category's bvin by position.
        Dim results() As Object = Me.Invoke("Marketing_Sale_AddCategory", New Object() {token, instance, bvin})
        ' Updates the caller's token from the reply.
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginMarketing_Sale_AddCategory(ByVal token As AuthenticationToken, ByVal instance As Sale, ByVal bvin As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' The Begin form keeps the same three sent values.
        Return Me.BeginInvoke("Marketing_Sale_AddCategory", New Object() {token, instance, bvin}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndMarketing_Sale_AddCategory(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' Finishes the category add and throws if the request failed.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Marketing_Sale_AddCategoryAsync(ByVal token As AuthenticationToken, ByVal instance As Sale, ByVal bvin As String)
        ' Overload that supplies Nothing for userState.
        Me.Marketing_Sale_AddCategoryAsync(token, instance, bvin, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Marketing_Sale_AddCategoryAsync(ByVal token As AuthenticationToken, ByVal instance As Sale, ByVal bvin As String, ByVal userState As Object)
        ' Lazily binds the AddCategory completion delegate.
        If (Me.Marketing_Sale_AddCategoryOperationCompleted Is Nothing) Then
            Me.Marketing_Sale_AddCategoryOperationCompleted = AddressOf Me.OnMarketing_Sale_AddCategoryOperationCompleted
        End If
        ' Queues the request. The completion comes back through the cached delegate.
        Me.InvokeAsync("Marketing_Sale_AddCategory", New Object() {token, instance, bvin}, Me.Marketing_Sale_AddCategoryOperationCompleted, userState)
    End Sub
    
    Private Sub OnMarketing_Sale_AddCategoryOperationCompleted(ByVal arg As Object)
        ' Skips work when no handler is attached to the AddCategory completed event.
        If (Not (Me.Marketing_Sale_AddCategoryCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Results(0) holds the Boolean and Results(1) the token, valid only when Error is
            ' Nothing and Cancelled is False.
            RaiseEvent Marketing_Sale_AddCategoryCompleted(Me, New Marketing_Sale_AddCategoryCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Marketing_Sale_RemoveCategory", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Marketing_Sale_RemoveCategory(ByRef token As AuthenticationToken, ByVal instance As Sale, ByVal bvin As String) As Boolean
        ' Same positional shape as AddCategory: token, instance, bvin.
        Dim results() As Object = Me.Invoke("Marketing_Sale_RemoveCategory", New Object() {token, instance, bvin})
        token = CType(results(1),AuthenticationToken)
        ' The Boolean result of the category removal.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginMarketing_Sale_RemoveCategory(ByVal token As AuthenticationToken, ByVal instance As Sale, ByVal bvin As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Sends the removal asynchronously in Begin/End style.
        Return Me.BeginInvoke("Marketing_Sale_RemoveCategory", New Object() {token, instance, bvin}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndMarketing_Sale_RemoveCategory(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' Must get the IAsyncResult from BeginMarketing_Sale_RemoveCategory.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Marketing_Sale_RemoveCategoryAsync(ByVal token As AuthenticationToken, ByVal instance As Sale, ByVal bvin As String)
        ' Forwards Nothing as userState.
        Me.Marketing_Sale_RemoveCategoryAsync(token, instance, bvin, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Marketing_Sale_RemoveCategoryAsync(ByVal token As AuthenticationToken, ByVal instance As Sale, ByVal bvin As String, ByVal userState As Object)
        ' Caches the RemoveCategory completion delegate.
        If (Me.Marketing_Sale_RemoveCategoryOperationCompleted Is Nothing) Then
            Me.Marketing_Sale_RemoveCategoryOperationCompleted = AddressOf Me.OnMarketing_Sale_RemoveCategoryOperationCompleted
        End If
        ' A new array per call keeps overlapping removals independent.
        Me.InvokeAsync("Marketing_Sale_RemoveCategory", New Object() {token, instance, bvin}, Me.Marketing_Sale_RemoveCategoryOperationCompleted, userState)
    End Sub
    
    Private Sub OnMarketing_Sale_RemoveCategoryOperationCompleted(ByVal arg As Object)
        ' With no handler, the outcome of the async removal is dropped.
        If (Not (Me.Marketing_Sale_RemoveCategoryCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Builds the typed EventArgs carrying Results, Error, Cancelled and UserState.
            RaiseEvent Marketing_Sale_RemoveCategoryCompleted(Me, New Marketing_Sale_RemoveCategoryCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Marketing_Sale_ClearCategories", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Marketing_Sale_ClearCategories(ByRef token As AuthenticationToken, ByVal instance As Sale) As Boolean
        ' Two values only, because clearing categories needs no identifier.
        Dim results() As Object = Me.Invoke("Marketing_Sale_ClearCategories", New Object() {token, instance})
        token = CType(results(1),AuthenticationToken)
        ' The Boolean result of clearing the categories.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginMarketing_Sale_ClearCategories(ByVal token As AuthenticationToken, ByVal instance As Sale, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Non-blocking start of the clear.
        Return Me.BeginInvoke("Marketing_Sale_ClearCategories", New Object() {token, instance}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndMarketing_Sale_ClearCategories(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' Completes the clear and rethrows any fault.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Marketing_Sale_ClearCategoriesAsync(ByVal token As AuthenticationToken, ByVal instance As Sale)
        ' Forwards Nothing as userState.
        Me.Marketing_Sale_ClearCategoriesAsync(token, instance, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Marketing_Sale_ClearCategoriesAsync(ByVal token As AuthenticationToken, ByVal instance As Sale, ByVal userState As Object)
        ' Creates the ClearCategories completion delegate once.
        If (Me.Marketing_Sale_ClearCategoriesOperationCompleted Is Nothing) Then
            Me.Marketing_Sale_ClearCategoriesOperationCompleted = AddressOf Me.OnMarketing_Sale_ClearCategoriesOperationCompleted
        End If
        ' Queues the clear with the cached completion delegate.
        Me.InvokeAsync("Marketing_Sale_ClearCategories", New Object() {token, instance}, Me.Marketing_Sale_ClearCategoriesOperationCompleted, userState)
    End Sub
    
    Private Sub OnMarketing_Sale_ClearCategoriesOperationCompleted(ByVal arg As Object)
        ' Skips the event when nobody subscribes.
        If (Not (Me.Marketing_Sale_ClearCategoriesCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The Boolean is at Results(0) and the refreshed token at Results(1).
            RaiseEvent Marketing_Sale_ClearCategoriesCompleted(Me, New Marketing_Sale_ClearCategoriesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Marketing_Sale_AddProductType", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Marketing_Sale_AddProductType(ByRef token As AuthenticationToken, ByVal instance As Sale, ByVal bvin As String) As Boolean
        ' Sends token, the Sale instance and the product type's bvin in signature order.
        Dim results() As Object = Me.Invoke("Marketing_Sale_AddProductType", New Object() {token, instance, bvin})
        token = CType(results(1),AuthenticationToken)
        ' The Boolean result of adding the product type.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginMarketing_Sale_AddProductType(ByVal token As AuthenticationToken, ByVal instance As Sale, ByVal bvin As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Asynchronous start. Read the result with EndMarketing_Sale_AddProductType.
        Return Me.BeginInvoke("Marketing_Sale_AddProductType", New Object() {token, instance, bvin}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndMarketing_Sale_AddProductType(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' Waits for the reply and throws if the add failed.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Marketing_Sale_AddProductTypeAsync(ByVal token As AuthenticationToken, ByVal instance As Sale, ByVal bvin As String)
        ' Overload that uses Nothing for userState.
        Me.Marketing_Sale_AddProductTypeAsync(token, instance, bvin, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Marketing_Sale_AddProductTypeAsync(ByVal token As AuthenticationToken, ByVal instance As Sale, ByVal bvin As String, ByVal userState As Object)
        ' Binds the AddProductType completion delegate on first use.
        If (Me.Marketing_Sale_AddProductTypeOperationCompleted Is Nothing) Then
            Me.Marketing_Sale_AddProductTypeOperationCompleted = AddressOf Me.OnMarketing_Sale_AddProductTypeOperationCompleted
        End If
        ' Sends asynchronously. The outcome comes through the cached delegate.
        Me.InvokeAsync("Marketing_Sale_AddProductType", New Object() {token, instance, bvin}, Me.Marketing_Sale_AddProductTypeOperationCompleted, userState)
    End Sub
    
    Private Sub OnMarketing_Sale_AddProductTypeOperationCompleted(ByVal arg As Object)
        ' Does nothing without an AddProductType handler.
        If (Not (Me.Marketing_Sale_AddProductTypeCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Wraps the finished call's data in the AddProductType EventArgs.
            RaiseEvent Marketing_Sale_AddProductTypeCompleted(Me, New Marketing_Sale_AddProductTypeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Marketing_Sale_RemoveProductType", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Marketing_Sale_RemoveProductType(ByRef token As AuthenticationToken, ByVal instance As Sale, ByVal bvin As String) As Boolean
        ' Same three-value layout as AddProductType.
        Dim results() As Object = Me.Invoke("Marketing_Sale_RemoveProductType", New Object() {token, instance, bvin})
        token = CType(results(1),AuthenticationToken)
        ' The Boolean result of removing the product type.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginMarketing_Sale_RemoveProductType(ByVal token As AuthenticationToken, ByVal instance As Sale, ByVal bvin As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Begin form, with callback and asyncState kept local.
        Return Me.BeginInvoke("Marketing_Sale_RemoveProductType", New Object() {token, instance, bvin}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndMarketing_Sale_RemoveProductType(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' Completes the removal and surfaces any failure.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Marketing_Sale_RemoveProductTypeAsync(ByVal token As AuthenticationToken, ByVal instance As Sale, ByVal bvin As String)
        ' Forwards Nothing as userState.
        Me.Marketing_Sale_RemoveProductTypeAsync(token, instance, bvin, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Marketing_Sale_RemoveProductTypeAsync(ByVal token As AuthenticationToken, ByVal instance As Sale, ByVal bvin As String, ByVal userState As Object)
        ' Caches the RemoveProductType completion delegate.
        If (Me.Marketing_Sale_RemoveProductTypeOperationCompleted Is Nothing) Then
            Me.Marketing_Sale_RemoveProductTypeOperationCompleted = AddressOf Me.OnMarketing_Sale_RemoveProductTypeOperationCompleted
        End If
        ' Queues the removal asynchronously.
        Me.InvokeAsync("Marketing_Sale_RemoveProductType", New Object() {token, instance, bvin}, Me.Marketing_Sale_RemoveProductTypeOperationCompleted, userState)
    End Sub
    
    Private Sub OnMarketing_Sale_RemoveProductTypeOperationCompleted(ByVal arg As Object)
        ' Skips raising the event when it has no subscribers.
        If (Not (Me.Marketing_Sale_RemoveProductTypeCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Results(0) holds the Boolean and Results(1) the token, unless Error or Cancelled
            ' says otherwise.
            RaiseEvent Marketing_Sale_RemoveProductTypeCompleted(Me, New Marketing_Sale_RemoveProductTypeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/WebAppSettings_BvcProductName", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function WebAppSettings_BvcProductName(ByRef token As AuthenticationToken) As String
        ' Only the token is sent, so the array has one element. The reply still has two slots: the
        ' string at 0 and the token at 1.
        Dim results() As Object = Me.Invoke("WebAppSettings_BvcProductName", New Object() {token})
        ' The token from slot 1 is written back even for this read-only query.
        token = CType(results(1),AuthenticationToken)
        ' The string from slot 0. A Nothing slot stays Nothing.
        Return CType(results(0),String)
    End Function
    
    '''<remarks/>
    Public Function BeginWebAppSettings_BvcProductName(ByVal token As AuthenticationToken, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Non-blocking form with just the token as sent data.
        Return Me.BeginInvoke("WebAppSettings_BvcProductName", New Object() {token}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndWebAppSettings_BvcProductName(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As String
        ' Waits for the name reply and rethrows any failure.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),String)
    End Function
    
    '''<remarks/>
    Public Overloads Sub WebAppSettings_BvcProductNameAsync(ByVal token As AuthenticationToken)
        ' Forwards Nothing as userState.
        Me.WebAppSettings_BvcProductNameAsync(token, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub WebAppSettings_BvcProductNameAsync(ByVal token As AuthenticationToken, ByVal userState As Object)
        ' Lazily creates the BvcProductName completion delegate.
        If (Me.WebAppSettings_BvcProductNameOperationCompleted Is Nothing) Then
            Me.WebAppSettings_BvcProductNameOperationCompleted = AddressOf Me.OnWebAppSettings_BvcProductNameOperationCompleted
        End If
        ' A one-element array, matching the synchronous call.
        Me.InvokeAsync("WebAppSettings_BvcProductName", New Object() {token}, Me.WebAppSettings_BvcProductNameOperationCompleted, userState)
    End Sub
    
    Private Sub OnWebAppSettings_BvcProductNameOperationCompleted(ByVal arg As Object)
        ' Without subscribers, the returned name is ignored.
        If (Not (Me.WebAppSettings_BvcProductNameCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The string is at Results(0) and the token at Results(1) when the call succeeded.
            RaiseEvent WebAppSettings_BvcProductNameCompleted(Me, New WebAppSettings_BvcProductNameCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/WebAppSettings_BvcVersionNumber", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function WebAppSettings_BvcVersionNumber(ByRef token As AuthenticationToken) As String
        ' Single-element request again: the token is the only sent value, and the reply has the
        ' string and the token.
        Dim results() As Object = Me.Invoke("WebAppSettings_BvcVersionNumber", New Object() {token})
        token = CType(results(1),AuthenticationToken)
        ' The string from slot 0, returned as sent with no parsing here.
        Return CType(results(0),String)
    End Function
    
    '''<remarks/>
    Public Function BeginWebAppSettings_BvcVersionNumber(ByVal token As AuthenticationToken, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Starts the query without blocking.
        Return Me.BeginInvoke("WebAppSettings_BvcVersionNumber", New Object() {token}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndWebAppSettings_BvcVersionNumber(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As String
        ' Completes the query and throws on failure.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),String)
    End Function
    
    '''<remarks/>
    Public Overloads Sub WebAppSettings_BvcVersionNumberAsync(ByVal token As AuthenticationToken)
        ' Forwards Nothing as userState.
        Me.WebAppSettings_BvcVersionNumberAsync(token, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub WebAppSettings_BvcVersionNumberAsync(ByVal token As AuthenticationToken, ByVal userState As Object)
        ' Binds the BvcVersionNumber completion delegate once.
        If (Me.WebAppSettings_BvcVersionNumberOperationCompleted Is Nothing) Then
            Me.WebAppSettings_BvcVersionNumberOperationCompleted = AddressOf Me.OnWebAppSettings_BvcVersionNumberOperationCompleted
        End If
        ' Queues the query. The result arrives through the stored delegate.
        Me.InvokeAsync("WebAppSettings_BvcVersionNumber", New Object() {token}, Me.WebAppSettings_BvcVersionNumberOperationCompleted, userState)
    End Sub
    
    Private Sub OnWebAppSettings_BvcVersionNumberOperationCompleted(ByVal arg As Object)
        ' Skips the event when no handler is attached.
        If (Not (Me.WebAppSettings_BvcVersionNumberCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The string is at Results(0) and the token at Results(1). Check Error and Cancelled
            ' first.
            RaiseEvent WebAppSettings_BvcVersionNumberCompleted(Me, New WebAppSettings_BvcVersionNumberCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
End Class
