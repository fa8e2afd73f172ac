' Calls a remote SOAP web service to build physical URLs for categories and products and to read
' application settings by name as typed values, using SoapHttpClientProtocol as the transport.
' Operations are offered in up to three calling styles: a blocking call through Invoke, a
' Begin/End pair through BeginInvoke and EndInvoke, and an event-based ...Async method whose
' completion passes through a private On...Completed handler to a public ...Completed event. Every
' request sends an AuthenticationToken first, followed by the other arguments. The blocking and
' End methods copy the token the server sends back into the caller's ByRef variable. The methods
' of one operation share that operation's cached completion delegate field and its event.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Data
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization


Partial Public Class WebServices3
    Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
    
    ''' <summary>
    ''' Starts the category URL call without blocking and hands back the IAsyncResult that
    ''' EndUtilities_UrlRewriter_BuildPhysicalUrlForCategory needs. The token is taken ByVal here,
    ''' so the refreshed token the server returns is only available from the End method. The
    ''' argument array must keep the order token, c, additionalParams to match the operation's
    ''' wrapped SOAP parameters.
    ''' </summary>
    Public Function BeginUtilities_UrlRewriter_BuildPhysicalUrlForCategory(ByVal token As AuthenticationToken, ByVal c As Category, ByVal additionalParams As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Utilities_UrlRewriter_BuildPhysicalUrlForCategory", New Object() {token, c, additionalParams}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Blocks until the request started by the matching Begin call finishes. It then unpacks the
    ''' same response layout as a blocking call. If the call failed, EndInvoke rethrows the failure
    ''' here rather than returning a result.
    ''' </summary>
    Public Function EndUtilities_UrlRewriter_BuildPhysicalUrlForCategory(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As String
        Dim results() As Object = Me.EndInvoke(asyncResult)
        ' The response array holds the return value at index 0 and the returned token at index 1.
        ' A call therefore overwrites the caller's token variable, and if results(1) is Nothing
        ' that variable becomes Nothing as well.
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),String)
    End Function
    
    ''' <summary>
    ''' Convenience overload with no user state. Passing Nothing means the caller cannot tell
    ''' concurrent calls apart by state in the completed event.
    ''' </summary>
    Public Overloads Sub Utilities_UrlRewriter_BuildPhysicalUrlForCategoryAsync(ByVal token As AuthenticationToken, ByVal c As Category, ByVal additionalParams As String)
        Me.Utilities_UrlRewriter_BuildPhysicalUrlForCategoryAsync(token, c, additionalParams, Nothing)
    End Sub
    
    Public Overloads Sub Utilities_UrlRewriter_BuildPhysicalUrlForCategoryAsync(ByVal token As AuthenticationToken, ByVal c As Category, ByVal additionalParams As String, ByVal userState As Object)
        ' The completion delegate is created on the first async call and cached in the field, so
        ' later calls reuse the same SendOrPostCallback instead of building a new one each time.
        If (Me.Utilities_UrlRewriter_BuildPhysicalUrlForCategoryOperationCompleted Is Nothing) Then
            Me.Utilities_UrlRewriter_BuildPhysicalUrlForCategoryOperationCompleted = AddressOf Me.OnUtilities_UrlRewriter_BuildPhysicalUrlForCategoryOperationCompleted
        End If
        ' InvokeAsync returns at once. When the call ends, the base class calls the cached
        ' delegate with an InvokeCompletedEventArgs, and the same userState comes back in the
        ' event arguments.
        Me.InvokeAsync("Utilities_UrlRewriter_BuildPhysicalUrlForCategory", New Object() {token, c, additionalParams}, Me.Utilities_UrlRewriter_BuildPhysicalUrlForCategoryOperationCompleted, userState)
    End Sub
    
    Private Sub OnUtilities_UrlRewriter_BuildPhysicalUrlForCategoryOperationCompleted(ByVal arg As Object)
        ' The check skips building the event arguments when no handler is attached to the
        ' completed event. In that case the result of the call, including any error, is simply
        ' dropped.
        If (Not (Me.Utilities_UrlRewriter_BuildPhysicalUrlForCategoryCompletedEvent) Is Nothing) Then
            ' The SendOrPostCallback signature only allows Object, so the argument is cast back to
            ' the InvokeCompletedEventArgs that the base class supplied.
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Results, Error, Cancelled and UserState are passed through unchanged. A failed call
            ' therefore reaches handlers as a populated Error rather than as a thrown exception.
            RaiseEvent Utilities_UrlRewriter_BuildPhysicalUrlForCategoryCompleted(Me, New Utilities_UrlRewriter_BuildPhysicalUrlForCategoryCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' The attribute fixes the SOAP action, the request and response namespaces, literal use and
    ''' wrapped parameter style. It must match the service contract, or the server will not
    ''' recognise the product URL request.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Utilities_UrlRewriter_Bui" & _
        "ldPhysicalUrlForProduct", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Utilities_UrlRewriter_BuildPhysicalUrlForProduct(ByRef token As AuthenticationToken, ByVal p As Product, ByVal additionalParams As String) As String
        ' Blocking call. For example, a reply carrying the URL string and a refreshed token yields
        ' results = {url, newToken}, so the method returns url and the token variable now refers
        ' to newToken.
        Dim results() As Object = Me.Invoke("Utilities_UrlRewriter_BuildPhysicalUrlForProduct", New Object() {token, p, additionalParams})
        ' Because token is ByRef, the caller's variable is replaced on every successful call and
        ' should be reused for the next request.
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),String)
    End Function
    
    ''' <summary>
    ''' Non-blocking start of the product URL request. It must be paired with
    ''' EndUtilities_UrlRewriter_BuildPhysicalUrlForProduct to get the string and the returned
    ''' token.
    ''' </summary>
    Public Function BeginUtilities_UrlRewriter_BuildPhysicalUrlForProduct(ByVal token As AuthenticationToken, ByVal p As Product, ByVal additionalParams As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Utilities_UrlRewriter_BuildPhysicalUrlForProduct", New Object() {token, p, additionalParams}, callback, asyncState)
    End Function
    
    Public Function EndUtilities_UrlRewriter_BuildPhysicalUrlForProduct(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As String
        ' EndInvoke must receive the IAsyncResult from the product Begin call, so that index 0 is
        ' the product URL string.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),String)
    End Function
    
    Public Overloads Sub Utilities_UrlRewriter_BuildPhysicalUrlForProductAsync(ByVal token As AuthenticationToken, ByVal p As Product, ByVal additionalParams As String)
        Me.Utilities_UrlRewriter_BuildPhysicalUrlForProductAsync(token, p, additionalParams, Nothing)
    End Sub
    
    ''' <summary>
    ''' Same pattern as the category version, but with its own delegate field and event. Category
    ''' and product completions therefore never cross.
    ''' </summary>
    Public Overloads Sub Utilities_UrlRewriter_BuildPhysicalUrlForProductAsync(ByVal token As AuthenticationToken, ByVal p As Product, ByVal additionalParams As String, ByVal userState As Object)
        If (Me.Utilities_UrlRewriter_BuildPhysicalUrlForProductOperationCompleted Is Nothing) Then
            Me.Utilities_UrlRewriter_BuildPhysicalUrlForProductOperationCompleted = AddressOf Me.OnUtilities_UrlRewriter_BuildPhysicalUrlForProductOperationCompleted
        End If
        Me.InvokeAsync("Utilities_UrlRewriter_BuildPhysicalUrlForProduct", New Object() {token, p, additionalParams}, Me.Utilities_UrlRewriter_BuildPhysicalUrlForProductOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Raises the product completed event only when it has subscribers, using the same pass-through
    ''' of results and error as the category handler.
    ''' </summary>
    Private Sub OnUtilities_UrlRewriter_BuildPhysicalUrlForProductOperationCompleted(ByVal arg As Object)
        If (Not (Me.Utilities_UrlRewriter_BuildPhysicalUrlForProductCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Utilities_UrlRewriter_BuildPhysicalUrlForProductCompleted(Me, New Utilities_UrlRewriter_BuildPhysicalUrlForProductCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' The settings list operation takes only the token, so its wrapped request has a single
    ''' parameter.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/WebAppSettings_FindAll", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function WebAppSettings_FindAll(ByRef token As AuthenticationToken) As System.Data.DataSet
        Dim results() As Object = Me.Invoke("WebAppSettings_FindAll", New Object() {token})
        token = CType(results(1),AuthenticationToken)
        ' The whole set of settings comes back as a DataSet at index 0. If results(0) is Nothing,
        ' the method returns Nothing instead of an empty DataSet.
        Return CType(results(0),System.Data.DataSet)
    End Function
    
    Public Function BeginWebAppSettings_FindAll(ByVal token As AuthenticationToken, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("WebAppSettings_FindAll", New Object() {token}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Mirrors the blocking WebAppSettings_FindAll, with the DataSet at index 0 and the token at
    ''' index 1 of the EndInvoke array.
    ''' </summary>
    Public Function EndWebAppSettings_FindAll(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As System.Data.DataSet
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),System.Data.DataSet)
    End Function
    
    Public Overloads Sub WebAppSettings_FindAllAsync(ByVal token As AuthenticationToken)
        Me.WebAppSettings_FindAllAsync(token, Nothing)
    End Sub
    
    ''' <summary>
    ''' Starts the settings list request with an optional userState. The first call fills
    ''' WebAppSettings_FindAllOperationCompleted.
    ''' </summary>
    Public Overloads Sub WebAppSettings_FindAllAsync(ByVal token As AuthenticationToken, ByVal userState As Object)
        If (Me.WebAppSettings_FindAllOperationCompleted Is Nothing) Then
            Me.WebAppSettings_FindAllOperationCompleted = AddressOf Me.OnWebAppSettings_FindAllOperationCompleted
        End If
        Me.InvokeAsync("WebAppSettings_FindAll", New Object() {token}, Me.WebAppSettings_FindAllOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Converts the base class completion into the typed WebAppSettings_FindAllCompleted event,
    ''' only when someone listens.
    ''' </summary>
    Private Sub OnWebAppSettings_FindAllOperationCompleted(ByVal arg As Object)
        If (Not (Me.WebAppSettings_FindAllCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent WebAppSettings_FindAllCompleted(Me, New WebAppSettings_FindAllCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Reads one setting, named by settingName, as a Boolean. The name is sent as is, with no
    ''' checks on the client side.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/WebAppSettings_GetBoolea" & _
        "nSetting", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function WebAppSettings_GetBooleanSetting(ByRef token As AuthenticationToken, ByVal settingName As String) As Boolean
        Dim results() As Object = Me.Invoke("WebAppSettings_GetBooleanSetting", New Object() {token, settingName})
        token = CType(results(1),AuthenticationToken)
        ' CType unboxes the Boolean at index 0. Under Visual Basic rules, a Nothing there would
        ' become False rather than raising an error.
        Return CType(results(0),Boolean)
    End Function
    
    Public Function BeginWebAppSettings_GetBooleanSetting(ByVal token As AuthenticationToken, ByVal settingName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("WebAppSettings_GetBooleanSetting", New Object() {token, settingName}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' The Boolean counterpart of the blocking read. The result and token come from EndInvoke in
    ''' the same positions.
    ''' </summary>
    Public Function EndWebAppSettings_GetBooleanSetting(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    Public Overloads Sub WebAppSettings_GetBooleanSettingAsync(ByVal token As AuthenticationToken, ByVal settingName As String)
        Me.WebAppSettings_GetBooleanSettingAsync(token, settingName, Nothing)
    End Sub
    
    Public Overloads Sub WebAppSettings_GetBooleanSettingAsync(ByVal token As AuthenticationToken, ByVal settingName As String, ByVal userState As Object)
        If (Me.WebAppSettings_GetBooleanSettingOperationCompleted Is Nothing) Then
            Me.WebAppSettings_GetBooleanSettingOperationCompleted = AddressOf Me.OnWebAppSettings_GetBooleanSettingOperationCompleted
        End If
        Me.InvokeAsync("WebAppSettings_GetBooleanSetting", New Object() {token, settingName}, Me.WebAppSettings_GetBooleanSettingOperationCompleted, userState)
    End Sub
    
    Private Sub OnWebAppSettings_GetBooleanSettingOperationCompleted(ByVal arg As Object)
        If (Not (Me.WebAppSettings_GetBooleanSettingCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent WebAppSettings_GetBooleanSettingCompleted(Me, New WebAppSettings_GetBooleanSettingCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Reads one setting as a Decimal, using the same two-argument request as the other typed
    ''' setting reads.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/WebAppSettings_GetDecimal" & _
        "Setting", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function WebAppSettings_GetDecimalSetting(ByRef token As AuthenticationToken, ByVal settingName As String) As Decimal
        Dim results() As Object = Me.Invoke("WebAppSettings_GetDecimalSetting", New Object() {token, settingName})
        token = CType(results(1),AuthenticationToken)
        ' Index 0 holds a boxed Decimal that CType converts back. A Nothing at that index would
        ' give 0D.
        Return CType(results(0),Decimal)
    End Function
    
    Public Function BeginWebAppSettings_GetDecimalSetting(ByVal token As AuthenticationToken, ByVal settingName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("WebAppSettings_GetDecimalSetting", New Object() {token, settingName}, callback, asyncState)
    End Function
    
    Public Function EndWebAppSettings_GetDecimalSetting(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Decimal
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Decimal)
    End Function
    
    Public Overloads Sub WebAppSettings_GetDecimalSettingAsync(ByVal token As AuthenticationToken, ByVal settingName As String)
        Me.WebAppSettings_GetDecimalSettingAsync(token, settingName, Nothing)
    End Sub
    
    ''' <summary>
    ''' Caches the Decimal completion delegate on first use before handing the request to
    ''' InvokeAsync.
    ''' </summary>
    Public Overloads Sub WebAppSettings_GetDecimalSettingAsync(ByVal token As AuthenticationToken, ByVal settingName As String, ByVal userState As Object)
        If (Me.WebAppSettings_GetDecimalSettingOperationCompleted Is Nothing) Then
            Me.WebAppSettings_GetDecimalSettingOperationCompleted = AddressOf Me.OnWebAppSettings_GetDecimalSettingOperationCompleted
        End If
        Me.InvokeAsync("WebAppSettings_GetDecimalSetting", New Object() {token, settingName}, Me.WebAppSettings_GetDecimalSettingOperationCompleted, userState)
    End Sub
    
    Private Sub OnWebAppSettings_GetDecimalSettingOperationCompleted(ByVal arg As Object)
        If (Not (Me.WebAppSettings_GetDecimalSettingCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent WebAppSettings_GetDecimalSettingCompleted(Me, New WebAppSettings_GetDecimalSettingCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Reads a setting through the encrypted-string operation. The client passes the server's
    ''' string back without changing it.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/WebAppSettings_GetEncrypte" & _
        "dStringSetting", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function WebAppSettings_GetEncryptedStringSetting(ByRef token As AuthenticationToken, ByVal settingName As String) As String
        Dim results() As Object = Me.Invoke("WebAppSettings_GetEncryptedStringSetting", New Object() {token, settingName})
        token = CType(results(1),AuthenticationToken)
        ' The string at index 0 is returned as sent by the server. Nothing stays Nothing rather
        ' than becoming an empty string.
        Return CType(results(0),String)
    End Function
    
    Public Function BeginWebAppSettings_GetEncryptedStringSetting(ByVal token As AuthenticationToken, ByVal settingName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("WebAppSettings_GetEncryptedStringSetting", New Object() {token, settingName}, callback, asyncState)
    End Function
    
    Public Function EndWebAppSettings_GetEncryptedStringSetting(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As String
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),String)
    End Function
    
    Public Overloads Sub WebAppSettings_GetEncryptedStringSettingAsync(ByVal token As AuthenticationToken, ByVal settingName As String)
        Me.WebAppSettings_GetEncryptedStringSettingAsync(token, settingName, Nothing)
    End Sub
    
    Public Overloads Sub WebAppSettings_GetEncryptedStringSettingAsync(ByVal token As AuthenticationToken, ByVal settingName As String, ByVal userState As Object)
        If (Me.WebAppSettings_GetEncryptedStringSettingOperationCompleted Is Nothing) Then
            Me.WebAppSettings_GetEncryptedStringSettingOperationCompleted = AddressOf Me.OnWebAppSettings_GetEncryptedStringSettingOperationCompleted
        End If
        Me.InvokeAsync("WebAppSettings_GetEncryptedStringSetting", New Object() {token, settingName}, Me.WebAppSettings_GetEncryptedStringSettingOperationCompleted, userState)
    End Sub
    
    Private Sub OnWebAppSettings_GetEncryptedStringSettingOperationCompleted(ByVal arg As Object)
        If (Not (Me.WebAppSettings_GetEncryptedStringSettingCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent WebAppSettings_GetEncryptedStringSettingCompleted(Me, New WebAppSettings_GetEncryptedStringSettingCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Reads one setting as an Integer, with settingName as the only argument after the token.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/WebAppSettings_GetInteger" & _
        "Setting", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function WebAppSettings_GetIntegerSetting(ByRef token As AuthenticationToken, ByVal settingName As String) As Integer
        Dim results() As Object = Me.Invoke("WebAppSettings_GetIntegerSetting", New Object() {token, settingName})
        token = CType(results(1),AuthenticationToken)
        ' CType converts index 0 to Integer. Because Option Strict is Off, a value of a different
        ' numeric type would be narrowed implicitly and could overflow.
        Return CType(results(0),Integer)
    End Function
    
    Public Function BeginWebAppSettings_GetIntegerSetting(ByVal token As AuthenticationToken, ByVal settingName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("WebAppSettings_GetIntegerSetting", New Object() {token, settingName}, callback, asyncState)
    End Function
    
    Public Function EndWebAppSettings_GetIntegerSetting(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Integer
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Integer)
    End Function
    
    Public Overloads Sub WebAppSettings_GetIntegerSettingAsync(ByVal token As AuthenticationToken, ByVal settingName As String)
        Me.WebAppSettings_GetIntegerSettingAsync(token, settingName, Nothing)
    End Sub
    
    ''' <summary>
    ''' Cached delegate and InvokeAsync for the Integer read. Completion arrives through
    ''' WebAppSettings_GetIntegerSettingCompleted.
    ''' </summary>
    Public Overloads Sub WebAppSettings_GetIntegerSettingAsync(ByVal token As AuthenticationToken, ByVal settingName As String, ByVal userState As Object)
        If (Me.WebAppSettings_GetIntegerSettingOperationCompleted Is Nothing) Then
            Me.WebAppSettings_GetIntegerSettingOperationCompleted = AddressOf Me.OnWebAppSettings_GetIntegerSettingOperationCompleted
        End If
        Me.InvokeAsync("WebAppSettings_GetIntegerSetting", New Object() {token, settingName}, Me.WebAppSettings_GetIntegerSettingOperationCompleted, userState)
    End Sub
    
    Private Sub OnWebAppSettings_GetIntegerSettingOperationCompleted(ByVal arg As Object)
        If (Not (Me.WebAppSettings_GetIntegerSettingCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent WebAppSettings_GetIntegerSettingCompleted(Me, New WebAppSettings_GetIntegerSettingCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Reads one setting as a Long, which gives a wider range than the Integer read of the same
    ''' kind of setting.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/WebAppSettings_GetLongSetti" & _
        "ng", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function WebAppSettings_GetLongSetting(ByRef token As AuthenticationToken, ByVal settingName As String) As Long
        Dim results() As Object = Me.Invoke("WebAppSettings_GetLongSetting", New Object() {token, settingName})
        token = CType(results(1),AuthenticationToken)
        ' Index 0 is converted to Long. A Nothing there would give 0 under Visual Basic conversion
        ' rules.
        Return CType(results(0),Long)
    End Function
    
    Public Function BeginWebAppSettings_GetLongSetting(ByVal token As AuthenticationToken, ByVal settingName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("WebAppSettings_GetLongSetting", New Object() {token, settingName}, callback, asyncState)
    End Function
    
    Public Function EndWebAppSettings_GetLongSetting(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Long
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Long)
    End Function
    
    Public Overloads Sub WebAppSettings_GetLongSettingAsync(ByVal token As AuthenticationToken, ByVal settingName As String)
        Me.WebAppSettings_GetLongSettingAsync(token, settingName, Nothing)
    End Sub
    
    Public Overloads Sub WebAppSettings_GetLongSettingAsync(ByVal token As AuthenticationToken, ByVal settingName As String, ByVal userState As Object)
        If (Me.WebAppSettings_GetLongSettingOperationCompleted Is Nothing) Then
            Me.WebAppSettings_GetLongSettingOperationCompleted = AddressOf Me.OnWebAppSettings_GetLongSettingOperationCompleted
        End If
        Me.InvokeAsync("WebAppSettings_GetLongSetting", New Object() {token, settingName}, Me.WebAppSettings_GetLongSettingOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Raises the Long completed event with the raw results array. The typed event arguments decide
    ''' how index 0 is read.
    ''' </summary>
    Private Sub OnWebAppSettings_GetLongSettingOperationCompleted(ByVal arg As Object)
        If (Not (Me.WebAppSettings_GetLongSettingCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent WebAppSettings_GetLongSettingCompleted(Me, New WebAppSettings_GetLongSettingCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Reads one setting as a plain string, in contrast to the encrypted-string operation above.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/WebAppSettings_GetStringS" & _
        "etting", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function WebAppSettings_GetStringSetting(ByRef token As AuthenticationToken, ByVal settingName As String) As String
        Dim results() As Object = Me.Invoke("WebAppSettings_GetStringSetting", New Object() {token, settingName})
        token = CType(results(1),AuthenticationToken)
        ' Returns index 0 as a String and replaces the caller's token from index 1, as in the
        ' other blocking reads.
        Return CType(results(0),String)
    End Function
    
    ''' <summary>
    ''' Starts the plain string read without blocking. The token is sent ByVal, so any token the
    ''' server returns is not written back by this call.
    ''' </summary>
    Public Function BeginWebAppSettings_GetStringSetting(ByVal token As AuthenticationToken, ByVal settingName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("WebAppSettings_GetStringSetting", New Object() {token, settingName}, callback, asyncState)
    End Function
    
End Class
