' Gives client-side calls to a SOAP service that moves a setting list item down and that saves and
' reads Boolean and Integer component settings. Each operation comes in up to three calling
' styles. The blocking form sends the request through Invoke and waits for the reply. The
' Begin/End pair splits the same request across an IAsyncResult. The Async overloads go through
' InvokeAsync and report back through a private callback that raises a Completed event. Every
' request sends an AuthenticationToken and a ComponentSettingsManager first, and the blocking and
' End forms copy the token the service returns back into the caller's ByRef variable.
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
    Public Overloads Sub Datalayer_ComponentSettingsManager_MoveSettingListItemDownAsync(ByVal token As AuthenticationToken, ByVal instance As ComponentSettingsManager, ByVal bvin As String, ByVal listName As String)
        ' Forwards with a Nothing userState, so a Completed handler cannot tell this request from
        ' another pending request of the same operation by its state object.
        Me.Datalayer_ComponentSettingsManager_MoveSettingListItemDownAsync(token, instance, bvin, listName, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Datalayer_ComponentSettingsManager_MoveSettingListItemDownAsync(ByVal token As AuthenticationToken, ByVal instance As ComponentSettingsManager, ByVal bvin As String, ByVal listName As String, ByVal userState As Object)
        ' The callback delegate is built on the first async request and then kept in this field,
        ' so later requests reuse one delegate instead of creating a new one each time.
        If (Me.Datalayer_ComponentSettingsManager_MoveSettingListItemDownOperationCompleted Is Nothing) Then
            Me.Datalayer_ComponentSettingsManager_MoveSettingListItemDownOperationCompleted = AddressOf Me.OnDatalayer_ComponentSettingsManager_MoveSettingListItemDownOperationCompleted
        End If
        ' The operation name must match the proxy method whose SoapDocumentMethodAttribute
        ' describes the message. The array must follow that method's parameter order, because the
        ' protocol maps values to message parts by position. InvokeAsync returns at once, and the
        ' outcome arrives later through the cached callback with userState attached.
        Me.InvokeAsync("Datalayer_ComponentSettingsManager_MoveSettingListItemDown", New Object() {token, instance, bvin, listName}, Me.Datalayer_ComponentSettingsManager_MoveSettingListItemDownOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Runs when InvokeAsync finishes, posted through the synchronization context that was current
    ''' when the request started, so a UI caller's handler runs on its own thread.
    ''' </summary>
    Private Sub OnDatalayer_ComponentSettingsManager_MoveSettingListItemDownOperationCompleted(ByVal arg As Object)
        ' Tests the event's hidden backing delegate, so the typed args are built only when a
        ' handler is attached. With no subscriber the outcome, including any error, is discarded
        ' here.
        If (Not (Me.Datalayer_ComponentSettingsManager_MoveSettingListItemDownCompletedEvent) Is Nothing) Then
            ' The library passes an InvokeCompletedEventArgs to this callback, and its Results
            ' array has the same layout that Invoke or EndInvoke would return.
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Error, Cancelled and UserState are passed on unchanged, so a handler has to check
            ' Error and Cancelled before it reads any result from the typed args.
            RaiseEvent Datalayer_ComponentSettingsManager_MoveSettingListItemDownCompleted(Me, New Datalayer_ComponentSettingsManager_MoveSettingListItemDownCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Datalayer_ComponentS"& _ 
        "ettingsManager_SaveBooleanSetting", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Datalayer_ComponentSettingsManager_SaveBooleanSetting(ByRef token As AuthenticationToken, ByVal instance As ComponentSettingsManager, ByVal settingName As String, ByVal value As Boolean, ByVal developerId As String, ByVal ComponentType As String, ByVal ComponentSubType As String) As Boolean
        ' Blocks until the reply arrives. If the service returns a fault or the transport fails,
        ' Invoke throws, nothing after it runs, and the caller's token keeps its old value.
        Dim results() As Object = Me.Invoke("Datalayer_ComponentSettingsManager_SaveBooleanSetting", New Object() {token, instance, settingName, value, developerId, ComponentType, ComponentSubType})
        ' Invoke returns the return value first and then the ByRef parameters in declaration
        ' order. With a reply such as {True, newToken}, index 1 is the token, and it overwrites
        ' the caller's variable.
        token = CType(results(1),AuthenticationToken)
        ' Under Visual Basic conversion rules, CType on an Object holding Nothing gives False, so
        ' an empty return value reads as False instead of throwing.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginDatalayer_ComponentSettingsManager_SaveBooleanSetting(ByVal token As AuthenticationToken, ByVal instance As ComponentSettingsManager, ByVal settingName As String, ByVal value As Boolean, ByVal developerId As String, ByVal ComponentType As String, ByVal ComponentSubType As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Starts the same request without blocking. The IAsyncResult returned here must later be
        ' passed to the matching End method. The token goes ByVal, so any token the service
        ' returns is seen only through End.
        Return Me.BeginInvoke("Datalayer_ComponentSettingsManager_SaveBooleanSetting", New Object() {token, instance, settingName, value, developerId, ComponentType, ComponentSubType}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndDatalayer_ComponentSettingsManager_SaveBooleanSetting(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' EndInvoke waits if the request has not finished yet and rethrows any failure from it. It
        ' returns the same array layout as Invoke.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        ' The End method copies the returned token into the caller's ByRef variable, just as the
        ' blocking form does, so both forms leave the caller holding the service's latest token.
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Datalayer_ComponentSettingsManager_SaveBooleanSettingAsync(ByVal token As AuthenticationToken, ByVal instance As ComponentSettingsManager, ByVal settingName As String, ByVal value As Boolean, ByVal developerId As String, ByVal ComponentType As String, ByVal ComponentSubType As String)
        ' Passes Nothing as userState. Because the token is ByVal here, a token the service
        ' returns can reach the caller only through the Completed event's results.
        Me.Datalayer_ComponentSettingsManager_SaveBooleanSettingAsync(token, instance, settingName, value, developerId, ComponentType, ComponentSubType, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Datalayer_ComponentSettingsManager_SaveBooleanSettingAsync(ByVal token As AuthenticationToken, ByVal instance As ComponentSettingsManager, ByVal settingName As String, ByVal value As Boolean, ByVal developerId As String, ByVal ComponentType As String, ByVal ComponentSubType As String, ByVal userState As Object)
        ' The first async save creates the callback and stores it. Every later save reuses it,
        ' which is also what the typed event relies on to be raised.
        If (Me.Datalayer_ComponentSettingsManager_SaveBooleanSettingOperationCompleted Is Nothing) Then
            Me.Datalayer_ComponentSettingsManager_SaveBooleanSettingOperationCompleted = AddressOf Me.OnDatalayer_ComponentSettingsManager_SaveBooleanSettingOperationCompleted
        End If
        ' The seven values must stay in the same order as the blocking save's parameters, since
        ' the request is serialized by position against that method's signature.
        Me.InvokeAsync("Datalayer_ComponentSettingsManager_SaveBooleanSetting", New Object() {token, instance, settingName, value, developerId, ComponentType, ComponentSubType}, Me.Datalayer_ComponentSettingsManager_SaveBooleanSettingOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Receives the generic completion data for a Boolean save and converts it into this
    ''' operation's own event args type.
    ''' </summary>
    Private Sub OnDatalayer_ComponentSettingsManager_SaveBooleanSettingOperationCompleted(ByVal arg As Object)
        ' With no handler attached, a failed save is never reported to anyone, because the error
        ' exists only inside the arguments that are never built.
        If (Not (Me.Datalayer_ComponentSettingsManager_SaveBooleanSettingCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The whole Results array is handed to the typed args, so the token at index 1 and the
            ' Boolean at index 0 both stay reachable there.
            RaiseEvent Datalayer_ComponentSettingsManager_SaveBooleanSettingCompleted(Me, New Datalayer_ComponentSettingsManager_SaveBooleanSettingCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Datalayer_ComponentS"& _ 
        "ettingsManager_GetBooleanSetting", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Datalayer_ComponentSettingsManager_GetBooleanSetting(ByRef token As AuthenticationToken, ByVal instance As ComponentSettingsManager, ByVal settingName As String) As Boolean
        ' Only the instance and the setting name identify the value. Unlike the save request, no
        ' developerId or component type is sent.
        Dim results() As Object = Me.Invoke("Datalayer_ComponentSettingsManager_GetBooleanSetting", New Object() {token, instance, settingName})
        ' The service may hand back a different token on a read as well, so reads also replace the
        ' caller's variable.
        token = CType(results(1),AuthenticationToken)
        ' A Nothing result converts to False, so an empty reply cannot be told apart from a stored
        ' False.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginDatalayer_ComponentSettingsManager_GetBooleanSetting(ByVal token As AuthenticationToken, ByVal instance As ComponentSettingsManager, ByVal settingName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Begin does not wait and does not touch the token; pair it with
        ' EndDatalayer_ComponentSettingsManager_GetBooleanSetting on the same IAsyncResult.
        Return Me.BeginInvoke("Datalayer_ComponentSettingsManager_GetBooleanSetting", New Object() {token, instance, settingName}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndDatalayer_ComponentSettingsManager_GetBooleanSetting(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        ' Calling End a second time on the same IAsyncResult is not supported by the protocol, so
        ' read the token and the value from a single End call.
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Datalayer_ComponentSettingsManager_GetBooleanSettingAsync(ByVal token As AuthenticationToken, ByVal instance As ComponentSettingsManager, ByVal settingName As String)
        ' Forwards with a Nothing userState; pass a distinct object through the other overload
        ' when several reads may be pending at the same time.
        Me.Datalayer_ComponentSettingsManager_GetBooleanSettingAsync(token, instance, settingName, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Datalayer_ComponentSettingsManager_GetBooleanSettingAsync(ByVal token As AuthenticationToken, ByVal instance As ComponentSettingsManager, ByVal settingName As String, ByVal userState As Object)
        ' Each operation keeps its own callback field, so the Boolean read never shares a delegate
        ' with the save or the Integer calls.
        If (Me.Datalayer_ComponentSettingsManager_GetBooleanSettingOperationCompleted Is Nothing) Then
            Me.Datalayer_ComponentSettingsManager_GetBooleanSettingOperationCompleted = AddressOf Me.OnDatalayer_ComponentSettingsManager_GetBooleanSettingOperationCompleted
        End If
        ' userState travels unchanged to the completion arguments' UserState, and that is how a
        ' handler matches a result to the request that caused it.
        Me.InvokeAsync("Datalayer_ComponentSettingsManager_GetBooleanSetting", New Object() {token, instance, settingName}, Me.Datalayer_ComponentSettingsManager_GetBooleanSettingOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Converts the library's completion data into GetBooleanSetting event args; which value the
    ''' args expose depends on the Results array passed in.
    ''' </summary>
    Private Sub OnDatalayer_ComponentSettingsManager_GetBooleanSettingOperationCompleted(ByVal arg As Object)
        If (Not (Me.Datalayer_ComponentSettingsManager_GetBooleanSettingCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The sender passed to handlers is this proxy, so one handler can serve several proxy
            ' instances.
            RaiseEvent Datalayer_ComponentSettingsManager_GetBooleanSettingCompleted(Me, New Datalayer_ComponentSettingsManager_GetBooleanSettingCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Datalayer_ComponentS"& _ 
        "ettingsManager_GetBooleanSetting_WithDefault", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Datalayer_ComponentSettingsManager_GetBooleanSetting_WithDefault(ByRef token As AuthenticationToken, ByVal instance As ComponentSettingsManager, ByVal settingName As String, ByVal defaultValue As Boolean) As Boolean
        ' defaultValue is sent along with the name. The choice between a stored value and the
        ' default is made by the service, not by this proxy, so a failed request throws instead of
        ' returning the default.
        Dim results() As Object = Me.Invoke("Datalayer_ComponentSettingsManager_GetBooleanSetting_WithDefault", New Object() {token, instance, settingName, defaultValue})
        token = CType(results(1),AuthenticationToken)
        ' For example, with defaultValue True and a reply of {False, token}, the method returns
        ' False, because the proxy only repeats the service's answer.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginDatalayer_ComponentSettingsManager_GetBooleanSetting_WithDefault(ByVal token As AuthenticationToken, ByVal instance As ComponentSettingsManager, ByVal settingName As String, ByVal defaultValue As Boolean, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' defaultValue must stay in the fourth position to match the blocking method's signature.
        Return Me.BeginInvoke("Datalayer_ComponentSettingsManager_GetBooleanSetting_WithDefault", New Object() {token, instance, settingName, defaultValue}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndDatalayer_ComponentSettingsManager_GetBooleanSetting_WithDefault(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        ' The End form applies the same conversion, so an empty value reads as False here too,
        ' whatever default was sent.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Datalayer_ComponentSettingsManager_GetBooleanSetting_WithDefaultAsync(ByVal token As AuthenticationToken, ByVal instance As ComponentSettingsManager, ByVal settingName As String, ByVal defaultValue As Boolean)
        ' Forwards with a Nothing userState; the default still goes in the request itself.
        Me.Datalayer_ComponentSettingsManager_GetBooleanSetting_WithDefaultAsync(token, instance, settingName, defaultValue, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Datalayer_ComponentSettingsManager_GetBooleanSetting_WithDefaultAsync(ByVal token As AuthenticationToken, ByVal instance As ComponentSettingsManager, ByVal settingName As String, ByVal defaultValue As Boolean, ByVal userState As Object)
        ' The callback for the default-taking read is separate from the plain read's, so their
        ' Completed events fire independently.
        If (Me.Datalayer_ComponentSettingsManager_GetBooleanSetting_WithDefaultOperationCompleted Is Nothing) Then
            Me.Datalayer_ComponentSettingsManager_GetBooleanSetting_WithDefaultOperationCompleted = AddressOf Me.OnDatalayer_ComponentSettingsManager_GetBooleanSetting_WithDefaultOperationCompleted
        End If
        ' The four values are sent in the same order as the blocking variant's parameters.
        Me.InvokeAsync("Datalayer_ComponentSettingsManager_GetBooleanSetting_WithDefault", New Object() {token, instance, settingName, defaultValue}, Me.Datalayer_ComponentSettingsManager_GetBooleanSetting_WithDefaultOperationCompleted, userState)
    End Sub
    
    Private Sub OnDatalayer_ComponentSettingsManager_GetBooleanSetting_WithDefaultOperationCompleted(ByVal arg As Object)
        ' Skips all work when nothing subscribes to the default-taking read's Completed event.
        If (Not (Me.Datalayer_ComponentSettingsManager_GetBooleanSetting_WithDefaultCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Any token the service returns stays inside Results and is not written back anywhere,
            ' since the async request took the token ByVal.
            RaiseEvent Datalayer_ComponentSettingsManager_GetBooleanSetting_WithDefaultCompleted(Me, New Datalayer_ComponentSettingsManager_GetBooleanSetting_WithDefaultCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Datalayer_ComponentS"& _ 
        "ettingsManager_SaveIntegerSetting", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Datalayer_ComponentSettingsManager_SaveIntegerSetting(ByRef token As AuthenticationToken, ByVal instance As ComponentSettingsManager, ByVal settingName As String, ByVal value As Integer, ByVal developerId As String, ByVal ComponentType As String, ByVal ComponentSubType As String) As Boolean
        ' Has the same shape as the Boolean save, except that value is an Integer; the service's
        ' reply is still read as a Boolean.
        Dim results() As Object = Me.Invoke("Datalayer_ComponentSettingsManager_SaveIntegerSetting", New Object() {token, instance, settingName, value, developerId, ComponentType, ComponentSubType})
        ' The token is replaced only after a successful reply, because an exception from Invoke
        ' skips this line.
        token = CType(results(1),AuthenticationToken)
        ' An empty reply converts to False here, just as in the Boolean save.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginDatalayer_ComponentSettingsManager_SaveIntegerSetting(ByVal token As AuthenticationToken, ByVal instance As ComponentSettingsManager, ByVal settingName As String, ByVal value As Integer, ByVal developerId As String, ByVal ComponentType As String, ByVal ComponentSubType As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Starts the Integer save without waiting; value is boxed into the array along with the
        ' other arguments.
        Return Me.BeginInvoke("Datalayer_ComponentSettingsManager_SaveIntegerSetting", New Object() {token, instance, settingName, value, developerId, ComponentType, ComponentSubType}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndDatalayer_ComponentSettingsManager_SaveIntegerSetting(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        ' Overwrites the caller's token with the service's token, as the blocking form does.
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Datalayer_ComponentSettingsManager_SaveIntegerSettingAsync(ByVal token As AuthenticationToken, ByVal instance As ComponentSettingsManager, ByVal settingName As String, ByVal value As Integer, ByVal developerId As String, ByVal ComponentType As String, ByVal ComponentSubType As String)
        ' Forwards with a Nothing userState and otherwise passes every argument through unchanged.
        Me.Datalayer_ComponentSettingsManager_SaveIntegerSettingAsync(token, instance, settingName, value, developerId, ComponentType, ComponentSubType, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Datalayer_ComponentSettingsManager_SaveIntegerSettingAsync(ByVal token As AuthenticationToken, ByVal instance As ComponentSettingsManager, ByVal settingName As String, ByVal value As Integer, ByVal developerId As String, ByVal ComponentType As String, ByVal ComponentSubType As String, ByVal userState As Object)
        ' The Integer save gets its own cached callback on first use, separate from the Boolean
        ' save's.
        If (Me.Datalayer_ComponentSettingsManager_SaveIntegerSettingOperationCompleted Is Nothing) Then
            Me.Datalayer_ComponentSettingsManager_SaveIntegerSettingOperationCompleted = AddressOf Me.OnDatalayer_ComponentSettingsManager_SaveIntegerSettingOperationCompleted
        End If
        ' As in the blocking form, argument order follows the method signature, with value in the
        ' fourth position.
        Me.InvokeAsync("Datalayer_ComponentSettingsManager_SaveIntegerSetting", New Object() {token, instance, settingName, value, developerId, ComponentType, ComponentSubType}, Me.Datalayer_ComponentSettingsManager_SaveIntegerSettingOperationCompleted, userState)
    End Sub
    
    Private Sub OnDatalayer_ComponentSettingsManager_SaveIntegerSettingOperationCompleted(ByVal arg As Object)
        ' With no subscriber, the save's outcome is dropped and no error surfaces to the caller.
        If (Not (Me.Datalayer_ComponentSettingsManager_SaveIntegerSettingCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Error and Cancelled travel with Results, so a handler must check them before it
            ' reads the saved flag.
            RaiseEvent Datalayer_ComponentSettingsManager_SaveIntegerSettingCompleted(Me, New Datalayer_ComponentSettingsManager_SaveIntegerSettingCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Datalayer_ComponentS"& _ 
        "ettingsManager_GetIntegerSetting", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Datalayer_ComponentSettingsManager_GetIntegerSetting(ByRef token As AuthenticationToken, ByVal instance As ComponentSettingsManager, ByVal settingName As String) As Integer
        ' The Integer read sends the same three values as the Boolean read; only the declared
        ' return type differs.
        Dim results() As Object = Me.Invoke("Datalayer_ComponentSettingsManager_GetIntegerSetting", New Object() {token, instance, settingName})
        token = CType(results(1),AuthenticationToken)
        ' A Nothing result converts to 0, so an empty reply reads the same as a stored 0.
        Return CType(results(0),Integer)
    End Function
    
    '''<remarks/>
    Public Function BeginDatalayer_ComponentSettingsManager_GetIntegerSetting(ByVal token As AuthenticationToken, ByVal instance As ComponentSettingsManager, ByVal settingName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' No token comes back from Begin; the service's token is reached through the End method.
        Return Me.BeginInvoke("Datalayer_ComponentSettingsManager_GetIntegerSetting", New Object() {token, instance, settingName}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndDatalayer_ComponentSettingsManager_GetIntegerSetting(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Integer
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        ' The result goes through the same conversion, so an empty reply gives 0 here as well.
        Return CType(results(0),Integer)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Datalayer_ComponentSettingsManager_GetIntegerSettingAsync(ByVal token As AuthenticationToken, ByVal instance As ComponentSettingsManager, ByVal settingName As String)
        ' Forwards with a Nothing userState to the overload that does the work.
        Me.Datalayer_ComponentSettingsManager_GetIntegerSettingAsync(token, instance, settingName, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Datalayer_ComponentSettingsManager_GetIntegerSettingAsync(ByVal token As AuthenticationToken, ByVal instance As ComponentSettingsManager, ByVal settingName As String, ByVal userState As Object)
        ' The first async Integer read creates this callback and caches it for later reads.
        If (Me.Datalayer_ComponentSettingsManager_GetIntegerSettingOperationCompleted Is Nothing) Then
            Me.Datalayer_ComponentSettingsManager_GetIntegerSettingOperationCompleted = AddressOf Me.OnDatalayer_ComponentSettingsManager_GetIntegerSettingOperationCompleted
        End If
        ' The outcome is delivered through the Integer read's Completed event, not returned from
        ' this Sub.
        Me.InvokeAsync("Datalayer_ComponentSettingsManager_GetIntegerSetting", New Object() {token, instance, settingName}, Me.Datalayer_ComponentSettingsManager_GetIntegerSettingOperationCompleted, userState)
    End Sub
    
    Private Sub OnDatalayer_ComponentSettingsManager_GetIntegerSettingOperationCompleted(ByVal arg As Object)
        ' Builds the typed args only when a handler is listening for Integer read completion.
        If (Not (Me.Datalayer_ComponentSettingsManager_GetIntegerSettingCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The Integer value and the token both remain inside the Results array given to the
            ' args.
            RaiseEvent Datalayer_ComponentSettingsManager_GetIntegerSettingCompleted(Me, New Datalayer_ComponentSettingsManager_GetIntegerSettingCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Datalayer_ComponentS"& _ 
        "ettingsManager_GetIntegerSetting_WithDefault", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Datalayer_ComponentSettingsManager_GetIntegerSetting_WithDefault(ByRef token As AuthenticationToken, ByVal instance As ComponentSettingsManager, ByVal settingName As String, ByVal defaultValue As Integer) As Integer
        ' defaultValue, for example 5, is sent with the request, and whether 5 or a stored number
        ' comes back is decided by the service.
        Dim results() As Object = Me.Invoke("Datalayer_ComponentSettingsManager_GetIntegerSetting_WithDefault", New Object() {token, instance, settingName, defaultValue})
        token = CType(results(1),AuthenticationToken)
        ' The proxy adds no fallback of its own: an empty reply gives 0, not the default that was
        ' sent.
        Return CType(results(0),Integer)
    End Function
    
    '''<remarks/>
    Public Function BeginDatalayer_ComponentSettingsManager_GetIntegerSetting_WithDefault(ByVal token As AuthenticationToken, ByVal instance As ComponentSettingsManager, ByVal settingName As String, ByVal defaultValue As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Begin sends the default together with the name; the result and the token are read
        ' through the End method.
        Return Me.BeginInvoke("Datalayer_ComponentSettingsManager_GetIntegerSetting_WithDefault", New Object() {token, instance, settingName, defaultValue}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndDatalayer_ComponentSettingsManager_GetIntegerSetting_WithDefault(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Integer
        ' EndInvoke rethrows any failure, so the default is never substituted locally when the
        ' request fails.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        ' The same conversion applies here, so an empty reply gives 0 whatever default was sent.
        Return CType(results(0),Integer)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Datalayer_ComponentSettingsManager_GetIntegerSetting_WithDefaultAsync(ByVal token As AuthenticationToken, ByVal instance As ComponentSettingsManager, ByVal settingName As String, ByVal defaultValue As Integer)
        ' Forwards with a Nothing userState while keeping the default in the request.
        Me.Datalayer_ComponentSettingsManager_GetIntegerSetting_WithDefaultAsync(token, instance, settingName, defaultValue, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Datalayer_ComponentSettingsManager_GetIntegerSetting_WithDefaultAsync(ByVal token As AuthenticationToken, ByVal instance As ComponentSettingsManager, ByVal settingName As String, ByVal defaultValue As Integer, ByVal userState As Object)
        ' The default-taking Integer read caches its own callback on first use.
        If (Me.Datalayer_ComponentSettingsManager_GetIntegerSetting_WithDefaultOperationCompleted Is Nothing) Then
            Me.Datalayer_ComponentSettingsManager_GetIntegerSetting_WithDefaultOperationCompleted = AddressOf Me.OnDatalayer_ComponentSettingsManager_GetIntegerSetting_WithDefaultOperationCompleted
        End If
        ' The result is reported through this operation's Completed event by the callback cached
        ' above, with userState attached to match it to this request.
        Me.InvokeAsync("Datalayer_ComponentSettingsManager_GetIntegerSetting_WithDefault", New Object() {token, instance, settingName, defaultValue}, Me.Datalayer_ComponentSettingsManager_GetIntegerSetting_WithDefaultOperationCompleted, userState)
    End Sub
    
End Class
