' Exposes a set of remote SOAP operations (hashing with and without a salt, triple DES encode and
' decode, converting characters to bytes, and reading component settings) to local callers. Each
' operation comes in three calling styles: a blocking call through Invoke, a Begin/End pair built
' on IAsyncResult, and an event-based Async method whose completion callback raises an event.
' Every style sends the authentication token as the first element of its argument array. The
' blocking and End forms copy the token the server returns back into the caller's ByRef variable.
' The Async forms cache one completion delegate per operation in a field and reuse it on later
' calls.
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
    ''' Passing Nothing as userState means handlers of the completed event see Nothing in UserState
    ''' and cannot tell overlapping calls apart by state.
    ''' </summary>
    Public Overloads Sub Utilities_Cryptography_MD5Encryption_EncodeAsync(ByVal token As AuthenticationToken, ByVal message As String)
        Me.Utilities_Cryptography_MD5Encryption_EncodeAsync(token, message, Nothing)
    End Sub
    
    Public Overloads Sub Utilities_Cryptography_MD5Encryption_EncodeAsync(ByVal token As AuthenticationToken, ByVal message As String, ByVal userState As Object)
        ' The completion delegate is created on the first async call and stored, so later calls
        ' reuse the same SendOrPostCallback instead of allocating a new one each time.
        If (Me.Utilities_Cryptography_MD5Encryption_EncodeOperationCompleted Is Nothing) Then
            Me.Utilities_Cryptography_MD5Encryption_EncodeOperationCompleted = AddressOf Me.OnUtilities_Cryptography_MD5Encryption_EncodeOperationCompleted
        End If
        ' InvokeAsync returns at once and sends the request in the background. When the call
        ' finishes, the cached delegate is run through the event-based async machinery, which
        ' posts back to the context that was current when this method was called.
        Me.InvokeAsync("Utilities_Cryptography_MD5Encryption_Encode", New Object() {token, message}, Me.Utilities_Cryptography_MD5Encryption_EncodeOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' The parameter is typed Object because it must fit the SendOrPostCallback signature. What
    ''' arrives is the InvokeCompletedEventArgs built when the call finished.
    ''' </summary>
    Private Sub OnUtilities_Cryptography_MD5Encryption_EncodeOperationCompleted(ByVal arg As Object)
        ' Tests the event's backing delegate so the event-args object is built only when at least
        ' one handler is attached. With no handler, the result and any error are silently dropped.
        If (Not (Me.Utilities_Cryptography_MD5Encryption_EncodeCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Results holds the raw response array, with the return value first and the returned
            ' token after it. Error and Cancelled are passed on unchanged, so a failure reaches
            ' handlers through the event args instead of being thrown here.
            RaiseEvent Utilities_Cryptography_MD5Encryption_EncodeCompleted(Me, New Utilities_Cryptography_MD5Encryption_EncodeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' The SOAPAction string is split into two concatenated literals. Wrapped literal style means
    ''' the arguments travel inside one element named after the operation, in the request namespace,
    ''' serialized by schema rather than SOAP encoding. The action and namespaces must match the
    ''' service exactly or the request will not be routed.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Utilities_Cryptography" & _ 
        "_MD5Encryption_EncodeWithSalt", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Utilities_Cryptography_MD5Encryption_EncodeWithSalt(ByRef token As AuthenticationToken, ByVal message As String, ByVal salt As String) As String
        ' The array order (token, message, salt) must follow this method's parameter order. The
        ' serializer maps array positions to the declared parameters when it builds the wrapped
        ' request element.
        Dim results() As Object = Me.Invoke("Utilities_Cryptography_MD5Encryption_EncodeWithSalt", New Object() {token, message, salt})
        ' Invoke returns the return value at index 0, followed by the ByRef parameters in
        ' declaration order, so index 1 is the token sent back by the server. For example, a
        ' response {"x1", tokenB} makes this method return "x1" and leaves the caller holding
        ' tokenB.
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),String)
    End Function
    
    ''' <summary>
    ''' Here the token is ByVal, since nothing can be written back until the matching End call
    ''' supplies the response.
    ''' </summary>
    Public Function BeginUtilities_Cryptography_MD5Encryption_EncodeWithSalt(ByVal token As AuthenticationToken, ByVal message As String, ByVal salt As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Utilities_Cryptography_MD5Encryption_EncodeWithSalt", New Object() {token, message, salt}, callback, asyncState)
    End Function
    
    Public Function EndUtilities_Cryptography_MD5Encryption_EncodeWithSalt(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As String
        ' EndInvoke waits for the response if it has not yet arrived, and rethrows any exception
        ' the call raised, so failures surface here rather than in Begin.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        ' The refreshed token reaches the caller only through End's ByRef parameter. A caller that
        ' never calls End loses both the result and the updated token.
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),String)
    End Function
    
    Public Overloads Sub Utilities_Cryptography_MD5Encryption_EncodeWithSaltAsync(ByVal token As AuthenticationToken, ByVal message As String, ByVal salt As String)
        ' Delegates to the four-argument overload with no user state, so a single code path
        ' handles all salted async calls.
        Me.Utilities_Cryptography_MD5Encryption_EncodeWithSaltAsync(token, message, salt, Nothing)
    End Sub
    
    Public Overloads Sub Utilities_Cryptography_MD5Encryption_EncodeWithSaltAsync(ByVal token As AuthenticationToken, ByVal message As String, ByVal salt As String, ByVal userState As Object)
        ' The delegate is built lazily and stored, so one callback instance serves every salted
        ' async call made on this proxy.
        If (Me.Utilities_Cryptography_MD5Encryption_EncodeWithSaltOperationCompleted Is Nothing) Then
            Me.Utilities_Cryptography_MD5Encryption_EncodeWithSaltOperationCompleted = AddressOf Me.OnUtilities_Cryptography_MD5Encryption_EncodeWithSaltOperationCompleted
        End If
        ' The argument array matches the blocking form. The returned token is not written anywhere
        ' here; it stays inside the completion results.
        Me.InvokeAsync("Utilities_Cryptography_MD5Encryption_EncodeWithSalt", New Object() {token, message, salt}, Me.Utilities_Cryptography_MD5Encryption_EncodeWithSaltOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Runs when the salted hash request finishes, whether it succeeded, failed or was cancelled.
    ''' </summary>
    Private Sub OnUtilities_Cryptography_MD5Encryption_EncodeWithSaltOperationCompleted(ByVal arg As Object)
        If (Not (Me.Utilities_Cryptography_MD5Encryption_EncodeWithSaltCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' A new event-args object is built for each completion, wrapping that call's results,
            ' error, cancellation flag and user state.
            RaiseEvent Utilities_Cryptography_MD5Encryption_EncodeWithSaltCompleted(Me, New Utilities_Cryptography_MD5Encryption_EncodeWithSaltCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Triple DES encode takes a TripleDesEncryption instance as well as the message, and that
    ''' instance is serialized into the request body.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Utilities_Cryptography" & _ 
        "_TripleDesEncryption_Encode", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Utilities_Cryptography_TripleDesEncryption_Encode(ByRef token As AuthenticationToken, ByVal instance As TripleDesEncryption, ByVal message As String) As String
        ' The instance travels to the server as XML by value. This method reads only indices 0 and
        ' 1 of the response, so any change the server makes to the instance is not carried back to
        ' the caller's object.
        Dim results() As Object = Me.Invoke("Utilities_Cryptography_TripleDesEncryption_Encode", New Object() {token, instance, message})
        token = CType(results(1),AuthenticationToken)
        ' A response element with no value gives Nothing here, because CType of Nothing to String
        ' stays Nothing.
        Return CType(results(0),String)
    End Function
    
    ''' <summary>
    ''' Begin sends the same three-element array as the blocking call, with the token, instance and
    ''' message in that order.
    ''' </summary>
    Public Function BeginUtilities_Cryptography_TripleDesEncryption_Encode(ByVal token As AuthenticationToken, ByVal instance As TripleDesEncryption, ByVal message As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Utilities_Cryptography_TripleDesEncryption_Encode", New Object() {token, instance, message}, callback, asyncState)
    End Function
    
    Public Function EndUtilities_Cryptography_TripleDesEncryption_Encode(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As String
        ' Blocks if needed, then rethrows any failure before the token or result is read.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        ' The token is overwritten only after EndInvoke succeeds. If EndInvoke throws, the
        ' caller's token variable keeps its old value.
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),String)
    End Function
    
    Public Overloads Sub Utilities_Cryptography_TripleDesEncryption_EncodeAsync(ByVal token As AuthenticationToken, ByVal instance As TripleDesEncryption, ByVal message As String)
        ' Convenience overload that leaves UserState as Nothing in the completed event.
        Me.Utilities_Cryptography_TripleDesEncryption_EncodeAsync(token, instance, message, Nothing)
    End Sub
    
    Public Overloads Sub Utilities_Cryptography_TripleDesEncryption_EncodeAsync(ByVal token As AuthenticationToken, ByVal instance As TripleDesEncryption, ByVal message As String, ByVal userState As Object)
        ' Stores the encode completion delegate on first use and reuses it afterwards.
        If (Me.Utilities_Cryptography_TripleDesEncryption_EncodeOperationCompleted Is Nothing) Then
            Me.Utilities_Cryptography_TripleDesEncryption_EncodeOperationCompleted = AddressOf Me.OnUtilities_Cryptography_TripleDesEncryption_EncodeOperationCompleted
        End If
        ' The instance object goes into the argument array by reference, but it is serialized when
        ' the request is written. Changes made to it after this call may or may not be included.
        Me.InvokeAsync("Utilities_Cryptography_TripleDesEncryption_Encode", New Object() {token, instance, message}, Me.Utilities_Cryptography_TripleDesEncryption_EncodeOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Completion handler for the encode request. It only forwards the outcome to event
    ''' subscribers.
    ''' </summary>
    Private Sub OnUtilities_Cryptography_TripleDesEncryption_EncodeOperationCompleted(ByVal arg As Object)
        If (Not (Me.Utilities_Cryptography_TripleDesEncryption_EncodeCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Whatever exception the request produced is passed on in the Error argument, not
            ' thrown.
            RaiseEvent Utilities_Cryptography_TripleDesEncryption_EncodeCompleted(Me, New Utilities_Cryptography_TripleDesEncryption_EncodeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Decode mirrors encode: the same instance type and a string message go out, and a string
    ''' comes back.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Utilities_Cryptography" & _ 
        "_TripleDesEncryption_Decode", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Utilities_Cryptography_TripleDesEncryption_Decode(ByRef token As AuthenticationToken, ByVal instance As TripleDesEncryption, ByVal message As String) As String
        ' The argument order matches encode, so swapping the encode and decode action names would
        ' be the only difference on the wire.
        Dim results() As Object = Me.Invoke("Utilities_Cryptography_TripleDesEncryption_Decode", New Object() {token, instance, message})
        ' Index 1 is the token returned with the decode response. It replaces the caller's token
        ' after every successful decode.
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),String)
    End Function
    
    ''' <summary>
    ''' Starts the decode request without blocking. The callback receives the IAsyncResult that must
    ''' be passed to the matching End call.
    ''' </summary>
    Public Function BeginUtilities_Cryptography_TripleDesEncryption_Decode(ByVal token As AuthenticationToken, ByVal instance As TripleDesEncryption, ByVal message As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Utilities_Cryptography_TripleDesEncryption_Decode", New Object() {token, instance, message}, callback, asyncState)
    End Function
    
    Public Function EndUtilities_Cryptography_TripleDesEncryption_Decode(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As String
        ' Waits for and unpacks the decode response, rethrowing any error from the call.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        ' Returns the decoded string from index 0. A missing value gives Nothing.
        Return CType(results(0),String)
    End Function
    
    Public Overloads Sub Utilities_Cryptography_TripleDesEncryption_DecodeAsync(ByVal token As AuthenticationToken, ByVal instance As TripleDesEncryption, ByVal message As String)
        ' Forwards to the userState overload with Nothing.
        Me.Utilities_Cryptography_TripleDesEncryption_DecodeAsync(token, instance, message, Nothing)
    End Sub
    
    Public Overloads Sub Utilities_Cryptography_TripleDesEncryption_DecodeAsync(ByVal token As AuthenticationToken, ByVal instance As TripleDesEncryption, ByVal message As String, ByVal userState As Object)
        ' Stores the decode completion delegate on the first async decode call.
        If (Me.Utilities_Cryptography_TripleDesEncryption_DecodeOperationCompleted Is Nothing) Then
            Me.Utilities_Cryptography_TripleDesEncryption_DecodeOperationCompleted = AddressOf Me.OnUtilities_Cryptography_TripleDesEncryption_DecodeOperationCompleted
        End If
        ' Queues the decode request. The result comes back only through the completed event.
        Me.InvokeAsync("Utilities_Cryptography_TripleDesEncryption_Decode", New Object() {token, instance, message}, Me.Utilities_Cryptography_TripleDesEncryption_DecodeOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Completion handler for decode; it raises the event only when handlers exist.
    ''' </summary>
    Private Sub OnUtilities_Cryptography_TripleDesEncryption_DecodeOperationCompleted(ByVal arg As Object)
        If (Not (Me.Utilities_Cryptography_TripleDesEncryption_DecodeCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Wraps the raw decode results for subscribers without converting or inspecting them.
            RaiseEvent Utilities_Cryptography_TripleDesEncryption_DecodeCompleted(Me, New Utilities_Cryptography_TripleDesEncryption_DecodeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' The return attribute marks the response value as base64Binary, so its element text is base64
    ''' and is deserialized into a Byte array. For example, "AQID" becomes {1, 2, 3}.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Utilities_Cryptography" & _ 
        "_TripleDesEncryption_ConvertToByteArray", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Utilities_Cryptography_TripleDesEncryption_ConvertToByteArray(ByRef token As AuthenticationToken, ByVal inputCharacters As String) As <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> Byte()
        ' Sends the token and the character string. Nothing is converted to bytes locally; the
        ' bytes are produced by the service.
        Dim results() As Object = Me.Invoke("Utilities_Cryptography_TripleDesEncryption_ConvertToByteArray", New Object() {token, inputCharacters})
        token = CType(results(1),AuthenticationToken)
        ' The result is already a Byte array after deserialization, so CType only changes the
        ' static type from Object.
        Return CType(results(0),Byte())
    End Function
    
    ''' <summary>
    ''' Begin form of the byte conversion. It carries the token and characters only.
    ''' </summary>
    Public Function BeginUtilities_Cryptography_TripleDesEncryption_ConvertToByteArray(ByVal token As AuthenticationToken, ByVal inputCharacters As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Utilities_Cryptography_TripleDesEncryption_ConvertToByteArray", New Object() {token, inputCharacters}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' The return type must match the blocking form's Byte array so the same deserialized value can
    ''' be cast.
    ''' </summary>
    Public Function EndUtilities_Cryptography_TripleDesEncryption_ConvertToByteArray(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Byte()
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        ' Rethrown errors come from EndInvoke before this cast runs.
        Return CType(results(0),Byte())
    End Function
    
    Public Overloads Sub Utilities_Cryptography_TripleDesEncryption_ConvertToByteArrayAsync(ByVal token As AuthenticationToken, ByVal inputCharacters As String)
        ' Forwards with Nothing as user state.
        Me.Utilities_Cryptography_TripleDesEncryption_ConvertToByteArrayAsync(token, inputCharacters, Nothing)
    End Sub
    
    Public Overloads Sub Utilities_Cryptography_TripleDesEncryption_ConvertToByteArrayAsync(ByVal token As AuthenticationToken, ByVal inputCharacters As String, ByVal userState As Object)
        ' Stores the conversion completion delegate on first use.
        If (Me.Utilities_Cryptography_TripleDesEncryption_ConvertToByteArrayOperationCompleted Is Nothing) Then
            Me.Utilities_Cryptography_TripleDesEncryption_ConvertToByteArrayOperationCompleted = AddressOf Me.OnUtilities_Cryptography_TripleDesEncryption_ConvertToByteArrayOperationCompleted
        End If
        ' Two-element argument array, matching the blocking form's parameter order.
        Me.InvokeAsync("Utilities_Cryptography_TripleDesEncryption_ConvertToByteArray", New Object() {token, inputCharacters}, Me.Utilities_Cryptography_TripleDesEncryption_ConvertToByteArrayOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Completion handler for the byte conversion request.
    ''' </summary>
    Private Sub OnUtilities_Cryptography_TripleDesEncryption_ConvertToByteArrayOperationCompleted(ByVal arg As Object)
        If (Not (Me.Utilities_Cryptography_TripleDesEncryption_ConvertToByteArrayCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Hands the raw results, including the base64-decoded bytes at index 0, to
            ' subscribers.
            RaiseEvent Utilities_Cryptography_TripleDesEncryption_ConvertToByteArrayCompleted(Me, New Utilities_Cryptography_TripleDesEncryption_ConvertToByteArrayCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Reads one named setting through a ComponentSettingsManager instance that is sent along with
    ''' the request.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Datalayer_ComponentSetti" & _ 
        "ngsManager_GetSetting", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Datalayer_ComponentSettingsManager_GetSetting(ByRef token As AuthenticationToken, ByVal instance As ComponentSettingsManager, ByVal settingName As String) As String
        ' The instance, settingName and token are serialized together. The manager object is sent
        ' by value, as with the triple DES instance.
        Dim results() As Object = Me.Invoke("Datalayer_ComponentSettingsManager_GetSetting", New Object() {token, instance, settingName})
        token = CType(results(1),AuthenticationToken)
        ' The setting value is returned as the server sent it, with no local default and no local
        ' lookup.
        Return CType(results(0),String)
    End Function
    
    ''' <summary>
    ''' Begin form of the setting lookup, with the same argument order as the blocking call.
    ''' </summary>
    Public Function BeginDatalayer_ComponentSettingsManager_GetSetting(ByVal token As AuthenticationToken, ByVal instance As ComponentSettingsManager, ByVal settingName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Datalayer_ComponentSettingsManager_GetSetting", New Object() {token, instance, settingName}, callback, asyncState)
    End Function
    
    Public Function EndDatalayer_ComponentSettingsManager_GetSetting(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As String
        ' Waits for the response and rethrows any failure before unpacking it.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        ' Returns the setting string at index 0 after the token is refreshed from index 1.
        Return CType(results(0),String)
    End Function
    
    Public Overloads Sub Datalayer_ComponentSettingsManager_GetSettingAsync(ByVal token As AuthenticationToken, ByVal instance As ComponentSettingsManager, ByVal settingName As String)
        ' Forwards with no user state.
        Me.Datalayer_ComponentSettingsManager_GetSettingAsync(token, instance, settingName, Nothing)
    End Sub
    
    Public Overloads Sub Datalayer_ComponentSettingsManager_GetSettingAsync(ByVal token As AuthenticationToken, ByVal instance As ComponentSettingsManager, ByVal settingName As String, ByVal userState As Object)
        ' Stores the lookup completion delegate on first use.
        If (Me.Datalayer_ComponentSettingsManager_GetSettingOperationCompleted Is Nothing) Then
            Me.Datalayer_ComponentSettingsManager_GetSettingOperationCompleted = AddressOf Me.OnDatalayer_ComponentSettingsManager_GetSettingOperationCompleted
        End If
        ' Queues the lookup request; the value reaches callers only through the completed event.
        Me.InvokeAsync("Datalayer_ComponentSettingsManager_GetSetting", New Object() {token, instance, settingName}, Me.Datalayer_ComponentSettingsManager_GetSettingOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Completion handler for the setting lookup.
    ''' </summary>
    Private Sub OnDatalayer_ComponentSettingsManager_GetSettingOperationCompleted(ByVal arg As Object)
        If (Not (Me.Datalayer_ComponentSettingsManager_GetSettingCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Passes the lookup outcome, including any error, to subscribers.
            RaiseEvent Datalayer_ComponentSettingsManager_GetSettingCompleted(Me, New Datalayer_ComponentSettingsManager_GetSettingCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Same lookup as above, but with a fallback value included in the request.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Datalayer_ComponentSetti" & _ 
        "ngsManager_GetSetting_WithDefault", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Datalayer_ComponentSettingsManager_GetSetting_WithDefault(ByRef token As AuthenticationToken, ByVal instance As ComponentSettingsManager, ByVal settingName As String, ByVal defaultValue As String) As String
        ' defaultValue is sent as the fourth element. Any fallback is applied by the service,
        ' since this method returns index 0 unchanged.
        Dim results() As Object = Me.Invoke("Datalayer_ComponentSettingsManager_GetSetting_WithDefault", New Object() {token, instance, settingName, defaultValue})
        token = CType(results(1),AuthenticationToken)
        ' The token is updated before the value is returned, so even a defaulted lookup refreshes
        ' the caller's token.
        Return CType(results(0),String)
    End Function
    
    Public Function BeginDatalayer_ComponentSettingsManager_GetSetting_WithDefault(ByVal token As AuthenticationToken, ByVal instance As ComponentSettingsManager, ByVal settingName As String, ByVal defaultValue As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Begin form that sends all four arguments.
        Return Me.BeginInvoke("Datalayer_ComponentSettingsManager_GetSetting_WithDefault", New Object() {token, instance, settingName, defaultValue}, callback, asyncState)
    End Function
    
    Public Function EndDatalayer_ComponentSettingsManager_GetSetting_WithDefault(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As String
        ' Blocks, rethrows on error, then unpacks the response.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        ' Returns the setting or fallback string from index 0.
        Return CType(results(0),String)
    End Function
    
    Public Overloads Sub Datalayer_ComponentSettingsManager_GetSetting_WithDefaultAsync(ByVal token As AuthenticationToken, ByVal instance As ComponentSettingsManager, ByVal settingName As String, ByVal defaultValue As String)
        ' Forwards with Nothing as user state.
        Me.Datalayer_ComponentSettingsManager_GetSetting_WithDefaultAsync(token, instance, settingName, defaultValue, Nothing)
    End Sub
    
    Public Overloads Sub Datalayer_ComponentSettingsManager_GetSetting_WithDefaultAsync(ByVal token As AuthenticationToken, ByVal instance As ComponentSettingsManager, ByVal settingName As String, ByVal defaultValue As String, ByVal userState As Object)
        ' Stores the completion delegate for the lookup with a default on first use.
        If (Me.Datalayer_ComponentSettingsManager_GetSetting_WithDefaultOperationCompleted Is Nothing) Then
            Me.Datalayer_ComponentSettingsManager_GetSetting_WithDefaultOperationCompleted = AddressOf Me.OnDatalayer_ComponentSettingsManager_GetSetting_WithDefaultOperationCompleted
        End If
        ' The four-element array must keep the same order as the blocking form.
        Me.InvokeAsync("Datalayer_ComponentSettingsManager_GetSetting_WithDefault", New Object() {token, instance, settingName, defaultValue}, Me.Datalayer_ComponentSettingsManager_GetSetting_WithDefaultOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Completion handler for the lookup with a default.
    ''' </summary>
    Private Sub OnDatalayer_ComponentSettingsManager_GetSetting_WithDefaultOperationCompleted(ByVal arg As Object)
        If (Not (Me.Datalayer_ComponentSettingsManager_GetSetting_WithDefaultCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Wraps that call's results for subscribers unchanged.
            RaiseEvent Datalayer_ComponentSettingsManager_GetSetting_WithDefaultCompleted(Me, New Datalayer_ComponentSettingsManager_GetSetting_WithDefaultCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Asks whether a named setting exists and returns a Boolean instead of a string.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Datalayer_ComponentSetti" & _ 
        "ngsManager_SettingExists", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Datalayer_ComponentSettingsManager_SettingExists(ByRef token As AuthenticationToken, ByVal instance As ComponentSettingsManager, ByVal settingName As String) As Boolean
        ' Sends the token, manager instance and setting name, in the same order as the plain
        ' lookup.
        Dim results() As Object = Me.Invoke("Datalayer_ComponentSettingsManager_SettingExists", New Object() {token, instance, settingName})
        token = CType(results(1),AuthenticationToken)
        ' Index 0 holds the deserialized Boolean. Under Option Strict Off, a Nothing there would
        ' convert to False.
        Return CType(results(0),Boolean)
    End Function
    
    Public Function BeginDatalayer_ComponentSettingsManager_SettingExists(ByVal token As AuthenticationToken, ByVal instance As ComponentSettingsManager, ByVal settingName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Begin form of the existence check.
        Return Me.BeginInvoke("Datalayer_ComponentSettingsManager_SettingExists", New Object() {token, instance, settingName}, callback, asyncState)
    End Function
    
    Public Function EndDatalayer_ComponentSettingsManager_SettingExists(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' Waits for the response and rethrows any error before the cast.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        ' Returns the existence flag after the token has been refreshed.
        Return CType(results(0),Boolean)
    End Function
    
    Public Overloads Sub Datalayer_ComponentSettingsManager_SettingExistsAsync(ByVal token As AuthenticationToken, ByVal instance As ComponentSettingsManager, ByVal settingName As String)
        ' Forwards to the userState overload with Nothing, so handlers see no user state for this
        ' existence check.
        Me.Datalayer_ComponentSettingsManager_SettingExistsAsync(token, instance, settingName, Nothing)
    End Sub
    
End Class
