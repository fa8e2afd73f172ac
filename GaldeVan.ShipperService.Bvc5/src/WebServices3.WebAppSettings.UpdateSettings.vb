' Client-side SOAP proxy members that read and write named application settings on a remote
' service. Each operation comes in three calling styles that share one wire format. The blocking
' call hands an argument array to Invoke and unpacks a two-slot reply. BeginX and EndX wrap the
' same call in the IAsyncResult pattern, while XAsync uses InvokeAsync with a lazily cached
' callback delegate that turns the framework's completion arguments into a typed event. Every
' operation sends the authentication token first and gets the server's token back in reply slot 1,
' with the operation's own result in slot 0.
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
''' Finishes a GetStringSetting call started with BeginInvoke and must receive the IAsyncResult that
''' the begin call returned. EndInvoke blocks until the reply arrives, and any error raised during
''' the exchange is thrown here rather than when the call was started.
''' </summary>
Public Overloads Function EndWebAppSettings_GetStringSetting(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As String
' The reply array is positional: slot 0 is the returned setting value and slot 1 is the token,
' because the token travels as an in/out parameter.
Dim results() As Object = Me.EndInvoke(asyncResult)
' CType is written out even though Option Strict is Off. A slot that does not hold an
' AuthenticationToken makes this throw InvalidCastException instead of being converted silently.
token = CType(results(1),AuthenticationToken)
Return CType(results(0),String)
End Function

''' <summary>
''' Convenience overload that passes no user state, so a handler cannot tell overlapping
''' GetStringSetting calls apart by UserState, and CancelAsync cannot target this call by state.
''' </summary>
Public Overloads Sub WebAppSettings_GetStringSettingAsync(ByVal token As AuthenticationToken, ByVal settingName As String)
Me.WebAppSettings_GetStringSettingAsync(token, settingName, Nothing)
End Sub

''' <summary>
''' Event-based start. The result arrives later through the WebAppSettings_GetStringSettingCompleted
''' event, so attach handlers before calling this method.
''' </summary>
Public Overloads Sub WebAppSettings_GetStringSettingAsync(ByVal token As AuthenticationToken, ByVal settingName As String, ByVal userState As Object)
' The completion delegate is created on first use and stored in the field, so later calls reuse
' one delegate instead of allocating a new one each time.
If (Me.WebAppSettings_GetStringSettingOperationCompleted Is Nothing) Then
Me.WebAppSettings_GetStringSettingOperationCompleted = AddressOf Me.OnWebAppSettings_GetStringSettingOperationCompleted
End If
' The operation name must match the blocking method that carries the SOAP attribute, because the
' base class looks up that method's metadata by this string. The array order must match that
' method's parameter order, because the arguments are serialized by position.
Me.InvokeAsync("WebAppSettings_GetStringSetting", New Object() {token, settingName}, Me.WebAppSettings_GetStringSettingOperationCompleted, userState)
End Sub

''' <summary>
''' Completion callback that InvokeAsync posts through the synchronization context captured when the
''' call started, for example a UI thread. arg is the framework's InvokeCompletedEventArgs.
''' </summary>
Private Sub OnWebAppSettings_GetStringSettingOperationCompleted(ByVal arg As Object)
' Reads the backing field that Visual Basic creates for the event. With no handler attached, the
' result and any error are dropped without an exception.
If (Not (Me.WebAppSettings_GetStringSettingCompletedEvent) Is Nothing) Then
Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
' The raw Results array, Error, Cancelled flag and UserState are passed into the typed event args,
' so handlers read the value there instead of indexing the array themselves.
RaiseEvent WebAppSettings_GetStringSettingCompleted(Me, New WebAppSettings_GetStringSettingCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
End If
End Sub

''' <summary>
''' The SOAPAction and both namespaces must match the service exactly for the request to be routed.
''' The action text is split into two literals only for line length and is joined at compile time.
''' Literal use with Wrapped style puts all arguments inside one element named after the operation.
''' </summary>
<System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/WebAppSettings_L"& _ 
"oad", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
Public Function WebAppSettings_Load(ByRef token As AuthenticationToken, ByVal settingName As String) As Boolean
' Blocking call that sends token then settingName. If the server returns a SOAP fault, Invoke
' throws instead of returning.
Dim results() As Object = Me.Invoke("WebAppSettings_Load", New Object() {token, settingName})
' The server's token overwrites the caller's variable. That is why token is ByRef here but ByVal
' in the Begin and Async forms, which deliver it through End or the event instead.
token = CType(results(1),AuthenticationToken)
' Example: a reply of {True, t2} makes this return True and leaves the caller's token set to t2.
Return CType(results(0),Boolean)
End Function

''' <summary>
''' Starts the same Load request without blocking. The callback runs when the reply arrives, and
''' asyncState comes back through IAsyncResult.AsyncState.
''' </summary>
Public Function BeginWebAppSettings_Load(ByVal token As AuthenticationToken, ByVal settingName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
Return Me.BeginInvoke("WebAppSettings_Load", New Object() {token, settingName}, callback, asyncState)
End Function

''' <summary>
''' Pairs with BeginWebAppSettings_Load. If called before the reply arrives it blocks, and it is the
''' only place where the Boolean result and the returned token become available in this style.
''' </summary>
Public Overloads Function EndWebAppSettings_Load(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
Dim results() As Object = Me.EndInvoke(asyncResult)
token = CType(results(1),AuthenticationToken)
Return CType(results(0),Boolean)
End Function

''' <summary>
''' Starts Load with no user state, delegating to the overload below.
''' </summary>
Public Overloads Sub WebAppSettings_LoadAsync(ByVal token As AuthenticationToken, ByVal settingName As String)
Me.WebAppSettings_LoadAsync(token, settingName, Nothing)
End Sub

''' <summary>
''' Same event pattern as GetStringSetting, but it completes through WebAppSettings_LoadCompleted
''' with a Boolean result.
''' </summary>
Public Overloads Sub WebAppSettings_LoadAsync(ByVal token As AuthenticationToken, ByVal settingName As String, ByVal userState As Object)
If (Me.WebAppSettings_LoadOperationCompleted Is Nothing) Then
Me.WebAppSettings_LoadOperationCompleted = AddressOf Me.OnWebAppSettings_LoadOperationCompleted
End If
' Uses the same operation name as the blocking and Begin forms, so all three styles produce an
' identical request.
Me.InvokeAsync("WebAppSettings_Load", New Object() {token, settingName}, Me.WebAppSettings_LoadOperationCompleted, userState)
End Sub

''' <summary>
''' Wraps the framework arguments in the Load-specific event args. If nothing is subscribed, nothing
''' is raised.
''' </summary>
Private Sub OnWebAppSettings_LoadOperationCompleted(ByVal arg As Object)
If (Not (Me.WebAppSettings_LoadCompletedEvent) Is Nothing) Then
Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
RaiseEvent WebAppSettings_LoadCompleted(Me, New WebAppSettings_LoadCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
End If
End Sub

''' <summary>
''' Three-argument operation: name and content travel as separate child elements of the wrapper,
''' after the token.
''' </summary>
<System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/WebAppSettings_U"& _ 
"pdateStringSetting", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
Public Function WebAppSettings_UpdateStringSetting(ByRef token As AuthenticationToken, ByVal name As String, ByVal content As String) As Boolean
' Example: name "A" and content "B" give the array {token, "A", "B"}. A reply of {False, t}
' returns False and still replaces the caller's token with t.
Dim results() As Object = Me.Invoke("WebAppSettings_UpdateStringSetting", New Object() {token, name, content})
token = CType(results(1),AuthenticationToken)
Return CType(results(0),Boolean)
End Function

''' <summary>
''' The non-blocking form of the string update. Its arguments are in the same order as the blocking
''' call, plus the callback and state that the IAsyncResult pattern needs.
''' </summary>
Public Function BeginWebAppSettings_UpdateStringSetting(ByVal token As AuthenticationToken, ByVal name As String, ByVal content As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
Return Me.BeginInvoke("WebAppSettings_UpdateStringSetting", New Object() {token, name, content}, callback, asyncState)
End Function

''' <summary>
''' Unpacks the same two-slot reply as the blocking method. Any error from the exchange surfaces
''' here.
''' </summary>
Public Overloads Function EndWebAppSettings_UpdateStringSetting(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
Dim results() As Object = Me.EndInvoke(asyncResult)
token = CType(results(1),AuthenticationToken)
Return CType(results(0),Boolean)
End Function

''' <summary>
''' No-state overload that forwards Nothing as userState.
''' </summary>
Public Overloads Sub WebAppSettings_UpdateStringSettingAsync(ByVal token As AuthenticationToken, ByVal name As String, ByVal content As String)
Me.WebAppSettings_UpdateStringSettingAsync(token, name, content, Nothing)
End Sub

''' <summary>
''' Event-based update. Subscribe to WebAppSettings_UpdateStringSettingCompleted first, or the
''' outcome is lost.
''' </summary>
Public Overloads Sub WebAppSettings_UpdateStringSettingAsync(ByVal token As AuthenticationToken, ByVal name As String, ByVal content As String, ByVal userState As Object)
If (Me.WebAppSettings_UpdateStringSettingOperationCompleted Is Nothing) Then
Me.WebAppSettings_UpdateStringSettingOperationCompleted = AddressOf Me.OnWebAppSettings_UpdateStringSettingOperationCompleted
End If
Me.InvokeAsync("WebAppSettings_UpdateStringSetting", New Object() {token, name, content}, Me.WebAppSettings_UpdateStringSettingOperationCompleted, userState)
End Sub

''' <summary>
''' Converts the completion arguments for the string update into its typed event args, only when a
''' handler exists.
''' </summary>
Private Sub OnWebAppSettings_UpdateStringSettingOperationCompleted(ByVal arg As Object)
If (Not (Me.WebAppSettings_UpdateStringSettingCompletedEvent) Is Nothing) Then
Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
RaiseEvent WebAppSettings_UpdateStringSettingCompleted(Me, New WebAppSettings_UpdateStringSettingCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
End If
End Sub

''' <summary>
''' The wire shape matches the string update except for the operation name, the action, and content
''' being typed as Decimal.
''' </summary>
<System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/WebAppSettings_U"& _ 
"pdateDecimalSetting", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
Public Function WebAppSettings_UpdateDecimalSetting(ByRef token As AuthenticationToken, ByVal name As String, ByVal content As Decimal) As Boolean
' content is boxed into the Object array and serialized as an XML decimal, so the serializer
' receives the exact Decimal value rather than a Double or string rendering.
Dim results() As Object = Me.Invoke("WebAppSettings_UpdateDecimalSetting", New Object() {token, name, content})
token = CType(results(1),AuthenticationToken)
Return CType(results(0),Boolean)
End Function

''' <summary>
''' Begin form of the decimal update. The token goes in by value, and the updated token comes back
''' only from the End method.
''' </summary>
Public Function BeginWebAppSettings_UpdateDecimalSetting(ByVal token As AuthenticationToken, ByVal name As String, ByVal content As Decimal, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
Return Me.BeginInvoke("WebAppSettings_UpdateDecimalSetting", New Object() {token, name, content}, callback, asyncState)
End Function

Public Overloads Function EndWebAppSettings_UpdateDecimalSetting(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
Dim results() As Object = Me.EndInvoke(asyncResult)
token = CType(results(1),AuthenticationToken)
Return CType(results(0),Boolean)
End Function

''' <summary>
''' Decimal update without user state.
''' </summary>
Public Overloads Sub WebAppSettings_UpdateDecimalSettingAsync(ByVal token As AuthenticationToken, ByVal name As String, ByVal content As Decimal)
Me.WebAppSettings_UpdateDecimalSettingAsync(token, name, content, Nothing)
End Sub

''' <summary>
''' Lazily binds the completion delegate, then queues the decimal update.
''' </summary>
Public Overloads Sub WebAppSettings_UpdateDecimalSettingAsync(ByVal token As AuthenticationToken, ByVal name As String, ByVal content As Decimal, ByVal userState As Object)
If (Me.WebAppSettings_UpdateDecimalSettingOperationCompleted Is Nothing) Then
Me.WebAppSettings_UpdateDecimalSettingOperationCompleted = AddressOf Me.OnWebAppSettings_UpdateDecimalSettingOperationCompleted
End If
Me.InvokeAsync("WebAppSettings_UpdateDecimalSetting", New Object() {token, name, content}, Me.WebAppSettings_UpdateDecimalSettingOperationCompleted, userState)
End Sub

''' <summary>
''' Raises WebAppSettings_UpdateDecimalSettingCompleted only when at least one handler is attached.
''' </summary>
Private Sub OnWebAppSettings_UpdateDecimalSettingOperationCompleted(ByVal arg As Object)
If (Not (Me.WebAppSettings_UpdateDecimalSettingCompletedEvent) Is Nothing) Then
Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
RaiseEvent WebAppSettings_UpdateDecimalSettingCompleted(Me, New WebAppSettings_UpdateDecimalSettingCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
End If
End Sub

''' <summary>
''' Integer variant of the update. The declared type limits content to the 32-bit signed range, and
''' larger values need the Long variant.
''' </summary>
<System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/WebAppSettings_U"& _ 
"pdateIntegerSetting", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
Public Function WebAppSettings_UpdateIntegerSetting(ByRef token As AuthenticationToken, ByVal name As String, ByVal content As Integer) As Boolean
' Array order {token, name, content} must follow the parameter order declared just above.
Dim results() As Object = Me.Invoke("WebAppSettings_UpdateIntegerSetting", New Object() {token, name, content})
token = CType(results(1),AuthenticationToken)
Return CType(results(0),Boolean)
End Function

''' <summary>
''' Non-blocking start of the integer update, paired with EndWebAppSettings_UpdateIntegerSetting.
''' </summary>
Public Function BeginWebAppSettings_UpdateIntegerSetting(ByVal token As AuthenticationToken, ByVal name As String, ByVal content As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
Return Me.BeginInvoke("WebAppSettings_UpdateIntegerSetting", New Object() {token, name, content}, callback, asyncState)
End Function

Public Overloads Function EndWebAppSettings_UpdateIntegerSetting(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
Dim results() As Object = Me.EndInvoke(asyncResult)
token = CType(results(1),AuthenticationToken)
Return CType(results(0),Boolean)
End Function

''' <summary>
''' Forwards to the four-argument overload with Nothing as userState.
''' </summary>
Public Overloads Sub WebAppSettings_UpdateIntegerSettingAsync(ByVal token As AuthenticationToken, ByVal name As String, ByVal content As Integer)
Me.WebAppSettings_UpdateIntegerSettingAsync(token, name, content, Nothing)
End Sub

''' <summary>
''' The event-based integer update shares the cached-delegate approach of the other operations, with
''' its own field.
''' </summary>
Public Overloads Sub WebAppSettings_UpdateIntegerSettingAsync(ByVal token As AuthenticationToken, ByVal name As String, ByVal content As Integer, ByVal userState As Object)
If (Me.WebAppSettings_UpdateIntegerSettingOperationCompleted Is Nothing) Then
Me.WebAppSettings_UpdateIntegerSettingOperationCompleted = AddressOf Me.OnWebAppSettings_UpdateIntegerSettingOperationCompleted
End If
Me.InvokeAsync("WebAppSettings_UpdateIntegerSetting", New Object() {token, name, content}, Me.WebAppSettings_UpdateIntegerSettingOperationCompleted, userState)
End Sub

''' <summary>
''' Maps the completion of the integer update to its typed event.
''' </summary>
Private Sub OnWebAppSettings_UpdateIntegerSettingOperationCompleted(ByVal arg As Object)
If (Not (Me.WebAppSettings_UpdateIntegerSettingCompletedEvent) Is Nothing) Then
Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
RaiseEvent WebAppSettings_UpdateIntegerSettingCompleted(Me, New WebAppSettings_UpdateIntegerSettingCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
End If
End Sub

''' <summary>
''' Long variant of the update, taking a 64-bit signed value.
''' </summary>
<System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/WebAppSettings_U"& _ 
"pdateLongSetting", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
Public Function WebAppSettings_UpdateLongSetting(ByRef token As AuthenticationToken, ByVal name As String, ByVal content As Long) As Boolean
' Example: content 5000000000 does not fit an Integer, so it is sent through this method as a
' Long.
Dim results() As Object = Me.Invoke("WebAppSettings_UpdateLongSetting", New Object() {token, name, content})
token = CType(results(1),AuthenticationToken)
Return CType(results(0),Boolean)
End Function

''' <summary>
''' Begin form of the long update.
''' </summary>
Public Function BeginWebAppSettings_UpdateLongSetting(ByVal token As AuthenticationToken, ByVal name As String, ByVal content As Long, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
Return Me.BeginInvoke("WebAppSettings_UpdateLongSetting", New Object() {token, name, content}, callback, asyncState)
End Function

Public Overloads Function EndWebAppSettings_UpdateLongSetting(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
Dim results() As Object = Me.EndInvoke(asyncResult)
token = CType(results(1),AuthenticationToken)
Return CType(results(0),Boolean)
End Function

''' <summary>
''' No-state overload of the long update.
''' </summary>
Public Overloads Sub WebAppSettings_UpdateLongSettingAsync(ByVal token As AuthenticationToken, ByVal name As String, ByVal content As Long)
Me.WebAppSettings_UpdateLongSettingAsync(token, name, content, Nothing)
End Sub

''' <summary>
''' Caches the delegate on first use and then starts the long update through InvokeAsync.
''' </summary>
Public Overloads Sub WebAppSettings_UpdateLongSettingAsync(ByVal token As AuthenticationToken, ByVal name As String, ByVal content As Long, ByVal userState As Object)
If (Me.WebAppSettings_UpdateLongSettingOperationCompleted Is Nothing) Then
Me.WebAppSettings_UpdateLongSettingOperationCompleted = AddressOf Me.OnWebAppSettings_UpdateLongSettingOperationCompleted
End If
Me.InvokeAsync("WebAppSettings_UpdateLongSetting", New Object() {token, name, content}, Me.WebAppSettings_UpdateLongSettingOperationCompleted, userState)
End Sub

''' <summary>
''' Raises WebAppSettings_UpdateLongSettingCompleted when handlers are present and otherwise ignores
''' the completion.
''' </summary>
Private Sub OnWebAppSettings_UpdateLongSettingOperationCompleted(ByVal arg As Object)
If (Not (Me.WebAppSettings_UpdateLongSettingCompletedEvent) Is Nothing) Then
Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
RaiseEvent WebAppSettings_UpdateLongSettingCompleted(Me, New WebAppSettings_UpdateLongSettingCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
End If
End Sub

''' <summary>
''' Boolean variant of the update. Here content is the value to store and is separate from the
''' Boolean the operation returns.
''' </summary>
<System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/WebAppSettings_U"& _ 
"pdateBooleanSetting", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
Public Function WebAppSettings_UpdateBooleanSetting(ByRef token As AuthenticationToken, ByVal name As String, ByVal content As Boolean) As Boolean
' Example: content False and a reply of {True, t} return True. The two Booleans are independent
' slots.
Dim results() As Object = Me.Invoke("WebAppSettings_UpdateBooleanSetting", New Object() {token, name, content})
token = CType(results(1),AuthenticationToken)
Return CType(results(0),Boolean)
End Function

''' <summary>
''' Begin form of the Boolean update.
''' </summary>
Public Function BeginWebAppSettings_UpdateBooleanSetting(ByVal token As AuthenticationToken, ByVal name As String, ByVal content As Boolean, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
Return Me.BeginInvoke("WebAppSettings_UpdateBooleanSetting", New Object() {token, name, content}, callback, asyncState)
End Function

Public Overloads Function EndWebAppSettings_UpdateBooleanSetting(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
Dim results() As Object = Me.EndInvoke(asyncResult)
token = CType(results(1),AuthenticationToken)
Return CType(results(0),Boolean)
End Function

''' <summary>
''' Boolean update without user state.
''' </summary>
Public Overloads Sub WebAppSettings_UpdateBooleanSettingAsync(ByVal token As AuthenticationToken, ByVal name As String, ByVal content As Boolean)
Me.WebAppSettings_UpdateBooleanSettingAsync(token, name, content, Nothing)
End Sub

''' <summary>
''' Event-based Boolean update, completing through WebAppSettings_UpdateBooleanSettingCompleted.
''' </summary>
Public Overloads Sub WebAppSettings_UpdateBooleanSettingAsync(ByVal token As AuthenticationToken, ByVal name As String, ByVal content As Boolean, ByVal userState As Object)
If (Me.WebAppSettings_UpdateBooleanSettingOperationCompleted Is Nothing) Then
Me.WebAppSettings_UpdateBooleanSettingOperationCompleted = AddressOf Me.OnWebAppSettings_UpdateBooleanSettingOperationCompleted
End If
Me.InvokeAsync("WebAppSettings_UpdateBooleanSetting", New Object() {token, name, content}, Me.WebAppSettings_UpdateBooleanSettingOperationCompleted, userState)
End Sub

''' <summary>
''' Wraps the completion data for the Boolean update and raises the event only if it has
''' subscribers.
''' </summary>
Private Sub OnWebAppSettings_UpdateBooleanSettingOperationCompleted(ByVal arg As Object)
If (Not (Me.WebAppSettings_UpdateBooleanSettingCompletedEvent) Is Nothing) Then
Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
RaiseEvent WebAppSettings_UpdateBooleanSettingCompleted(Me, New WebAppSettings_UpdateBooleanSettingCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
End If
End Sub

''' <summary>
''' The wire shape is the same as the plain string update, differing only in operation name and
''' action.
''' </summary>
<System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/WebAppSettings_U"& _ 
"pdateEncryptedStringSetting", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
Public Function WebAppSettings_UpdateEncryptedStringSetting(ByRef token As AuthenticationToken, ByVal name As String, ByVal content As String) As Boolean
' content is placed into the array as given. Nothing in this proxy transforms it before
' serialization.
Dim results() As Object = Me.Invoke("WebAppSettings_UpdateEncryptedStringSetting", New Object() {token, name, content})
token = CType(results(1),AuthenticationToken)
Return CType(results(0),Boolean)
End Function

''' <summary>
''' Begin form of the encrypted-string update.
''' </summary>
Public Function BeginWebAppSettings_UpdateEncryptedStringSetting(ByVal token As AuthenticationToken, ByVal name As String, ByVal content As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
Return Me.BeginInvoke("WebAppSettings_UpdateEncryptedStringSetting", New Object() {token, name, content}, callback, asyncState)
End Function

Public Overloads Function EndWebAppSettings_UpdateEncryptedStringSetting(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
Dim results() As Object = Me.EndInvoke(asyncResult)
token = CType(results(1),AuthenticationToken)
Return CType(results(0),Boolean)
End Function

''' <summary>
''' Encrypted-string update with no user state.
''' </summary>
Public Overloads Sub WebAppSettings_UpdateEncryptedStringSettingAsync(ByVal token As AuthenticationToken, ByVal name As String, ByVal content As String)
Me.WebAppSettings_UpdateEncryptedStringSettingAsync(token, name, content, Nothing)
End Sub

''' <summary>
''' Binds the completion delegate once, then sends the encrypted-string update asynchronously.
''' </summary>
Public Overloads Sub WebAppSettings_UpdateEncryptedStringSettingAsync(ByVal token As AuthenticationToken, ByVal name As String, ByVal content As String, ByVal userState As Object)
If (Me.WebAppSettings_UpdateEncryptedStringSettingOperationCompleted Is Nothing) Then
Me.WebAppSettings_UpdateEncryptedStringSettingOperationCompleted = AddressOf Me.OnWebAppSettings_UpdateEncryptedStringSettingOperationCompleted
End If
Me.InvokeAsync("WebAppSettings_UpdateEncryptedStringSetting", New Object() {token, name, content}, Me.WebAppSettings_UpdateEncryptedStringSettingOperationCompleted, userState)
End Sub

''' <summary>
''' Raises WebAppSettings_UpdateEncryptedStringSettingCompleted when someone is listening.
''' </summary>
Private Sub OnWebAppSettings_UpdateEncryptedStringSettingOperationCompleted(ByVal arg As Object)
If (Not (Me.WebAppSettings_UpdateEncryptedStringSettingCompletedEvent) Is Nothing) Then
Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
RaiseEvent WebAppSettings_UpdateEncryptedStringSettingCompleted(Me, New WebAppSettings_UpdateEncryptedStringSettingCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
End If
End Sub

''' <summary>
''' Token-only operation, so the wrapper element carries a single argument.
''' </summary>
<System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/WebAppSettings_C"& _ 
"onnectionString", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
Public Function WebAppSettings_ConnectionString(ByRef token As AuthenticationToken) As String
' The argument array has one element, yet the reply still has two slots: the string in slot 0 and
' the token in slot 1.
Dim results() As Object = Me.Invoke("WebAppSettings_ConnectionString", New Object() {token})
token = CType(results(1),AuthenticationToken)
Return CType(results(0),String)
End Function

''' <summary>
''' Begin form with only the token plus the standard callback and state.
''' </summary>
Public Function BeginWebAppSettings_ConnectionString(ByVal token As AuthenticationToken, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
Return Me.BeginInvoke("WebAppSettings_ConnectionString", New Object() {token}, callback, asyncState)
End Function

''' <summary>
''' Completes the connection-string call. It returns the string and overwrites the caller's token
''' from slot 1.
''' </summary>
Public Function EndWebAppSettings_ConnectionString(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As String
Dim results() As Object = Me.EndInvoke(asyncResult)
token = CType(results(1),AuthenticationToken)
Return CType(results(0),String)
End Function

''' <summary>
''' Starts the connection-string request with no user state.
''' </summary>
Public Overloads Sub WebAppSettings_ConnectionStringAsync(ByVal token As AuthenticationToken)
Me.WebAppSettings_ConnectionStringAsync(token, Nothing)
End Sub

''' <summary>
''' Same lazy delegate caching as the other Async methods, then InvokeAsync with the one-element
''' argument array.
''' </summary>
Public Overloads Sub WebAppSettings_ConnectionStringAsync(ByVal token As AuthenticationToken, ByVal userState As Object)
If (Me.WebAppSettings_ConnectionStringOperationCompleted Is Nothing) Then
Me.WebAppSettings_ConnectionStringOperationCompleted = AddressOf Me.OnWebAppSettings_ConnectionStringOperationCompleted
End If
Me.InvokeAsync("WebAppSettings_ConnectionString", New Object() {token}, Me.WebAppSettings_ConnectionStringOperationCompleted, userState)
End Sub

''' <summary>
''' Completion callback for the connection-string call, run on the captured synchronization context.
''' </summary>
Private Sub OnWebAppSettings_ConnectionStringOperationCompleted(ByVal arg As Object)
If (Not (Me.WebAppSettings_ConnectionStringCompletedEvent) Is Nothing) Then
Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
' Handlers receive the string through the typed event args built from the framework's Results
' array.
RaiseEvent WebAppSettings_ConnectionStringCompleted(Me, New WebAppSettings_ConnectionStringCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
End If
End Sub

End Class
