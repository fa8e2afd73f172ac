' Client calls for remote SOAP operations that find vendors, the user accounts linked or not
' linked to them, and their e-mail replacement tags, and that find, save, delete and copy
' component settings. Each operation has three forms: a blocking call over Invoke, a Begin/End
' pair over BeginInvoke and EndInvoke, and Async overloads over InvokeAsync whose private handler
' raises a matching Completed event. Every request sends the token first. Every response array
' holds the result at index 0 and the returned token at index 1. Completion delegate fields are
' set on the first Async call for each operation and reused afterwards.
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
    Private Sub OnContacts_Vendor_FindAssociatedUsersOperationCompleted(ByVal arg As Object)
        ' While no handler is attached, the hidden backing field of the Completed event is
        ' Nothing, so this check skips building event arguments that nobody would receive.
        If (Not (Me.Contacts_Vendor_FindAssociatedUsersCompletedEvent) Is Nothing) Then
            ' The base class hands the callback its completion data typed as Object. The cast
            ' exposes the response array, any error, the cancel flag and the caller's userState.
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The raw Results array passes through untouched, so the result stays at index 0 and
            ' the token at index 1, the same layout the blocking calls read.
            RaiseEvent Contacts_Vendor_FindAssociatedUsersCompleted(Me, New Contacts_Vendor_FindAssociatedUsersCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Contacts_Vendor_FindNotAssociatedUsers", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Contacts_Vendor_FindNotAssociatedUsers(ByRef token As AuthenticationToken, ByVal bvin As String) As UserAccount()
        ' Invoke maps the array to request parameters by position, so the order must match the
        ' parameter list, and the name must match the method carrying the SOAP attribute. Because
        ' token is ByRef, the response carries it back as a second element after the return value.
        Dim results() As Object = Me.Invoke("Contacts_Vendor_FindNotAssociatedUsers", New Object() {token, bvin})
        ' Overwrites the caller's variable with the token the service returned, so later calls
        ' send the token the server handed back rather than the original.
        token = CType(results(1),AuthenticationToken)
        ' Index 0 is the deserialized return value. CType only converts the reference, so a
        ' Nothing element passes through as Nothing and callers should test for it before
        ' iterating.
        Return CType(results(0),UserAccount())
    End Function
    
    '''<remarks/>
    Public Function BeginContacts_Vendor_FindNotAssociatedUsers(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Token travels ByVal here. The refreshed token reaches the caller only through the ByRef
        ' parameter of EndContacts_Vendor_FindNotAssociatedUsers.
        Return Me.BeginInvoke("Contacts_Vendor_FindNotAssociatedUsers", New Object() {token, bvin}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndContacts_Vendor_FindNotAssociatedUsers(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As UserAccount()
        ' EndInvoke waits for the call started by BeginContacts_Vendor_FindNotAssociatedUsers to
        ' finish, and errors from the remote call surface here rather than in Begin.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        ' Same layout as the blocking form: index 1 holds the returned token, which is written
        ' back through the ByRef parameter.
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),UserAccount())
    End Function
    
    '''<remarks/>
    Public Overloads Sub Contacts_Vendor_FindNotAssociatedUsersAsync(ByVal token As AuthenticationToken, ByVal bvin As String)
        ' Passes Nothing as userState, so the call carries no caller key for matching its
        ' Completed event or for CancelAsync.
        Me.Contacts_Vendor_FindNotAssociatedUsersAsync(token, bvin, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Contacts_Vendor_FindNotAssociatedUsersAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal userState As Object)
        ' The delegate is created once and kept in the field, so repeated Async calls reuse it
        ' instead of allocating a new one each time.
        If (Me.Contacts_Vendor_FindNotAssociatedUsersOperationCompleted Is Nothing) Then
            Me.Contacts_Vendor_FindNotAssociatedUsersOperationCompleted = AddressOf Me.OnContacts_Vendor_FindNotAssociatedUsersOperationCompleted
        End If
        ' InvokeAsync captures the current synchronization context. The completion handler, and
        ' therefore the Completed event, then runs in the context that started the call, such as a
        ' UI thread.
        Me.InvokeAsync("Contacts_Vendor_FindNotAssociatedUsers", New Object() {token, bvin}, Me.Contacts_Vendor_FindNotAssociatedUsersOperationCompleted, userState)
    End Sub
    
    '''<remarks/>
    Private Sub OnContacts_Vendor_FindNotAssociatedUsersOperationCompleted(ByVal arg As Object)
        ' When no handler subscribes, nothing happens and the response is dropped, including the
        ' refreshed token, which no caller variable receives on this path.
        If (Not (Me.Contacts_Vendor_FindNotAssociatedUsersCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Results keeps the UserAccount array at index 0 and the token at index 1 for the args
            ' type to read.
            RaiseEvent Contacts_Vendor_FindNotAssociatedUsersCompleted(Me, New Contacts_Vendor_FindNotAssociatedUsersCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Contacts_Vendor_FindByUserId", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Contacts_Vendor_FindByUserId(ByRef token As AuthenticationToken, ByVal bvin As String) As Vendor()
        ' bvin is sent as-is beside the token. The reply is an array, so one id can match any
        ' number of vendors.
        Dim results() As Object = Me.Invoke("Contacts_Vendor_FindByUserId", New Object() {token, bvin})
        ' As in every blocking call here, the token is replaced before the result is returned, so
        ' the caller keeps the new token even if the cast on the next line fails.
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Vendor())
    End Function
    
    '''<remarks/>
    Public Function BeginContacts_Vendor_FindByUserId(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Returns at once with an IAsyncResult. The caller must keep it for
        ' EndContacts_Vendor_FindByUserId, and callback, if given, runs when the call finishes.
        Return Me.BeginInvoke("Contacts_Vendor_FindByUserId", New Object() {token, bvin}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndContacts_Vendor_FindByUserId(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Vendor()
        ' Pass the IAsyncResult from BeginContacts_Vendor_FindByUserId, because the casts below
        ' assume that operation's result layout.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Vendor())
    End Function
    
    '''<remarks/>
    Public Overloads Sub Contacts_Vendor_FindByUserIdAsync(ByVal token As AuthenticationToken, ByVal bvin As String)
        Me.Contacts_Vendor_FindByUserIdAsync(token, bvin, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Contacts_Vendor_FindByUserIdAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal userState As Object)
        If (Me.Contacts_Vendor_FindByUserIdOperationCompleted Is Nothing) Then
            Me.Contacts_Vendor_FindByUserIdOperationCompleted = AddressOf Me.OnContacts_Vendor_FindByUserIdOperationCompleted
        End If
        ' The operation name, the argument array and the cached delegate together route this
        ' call's completion to OnContacts_Vendor_FindByUserIdOperationCompleted.
        Me.InvokeAsync("Contacts_Vendor_FindByUserId", New Object() {token, bvin}, Me.Contacts_Vendor_FindByUserIdOperationCompleted, userState)
    End Sub
    
    '''<remarks/>
    Private Sub OnContacts_Vendor_FindByUserIdOperationCompleted(ByVal arg As Object)
        If (Not (Me.Contacts_Vendor_FindByUserIdCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Wraps the four completion values in the args type named for this operation and
            ' raises the event with Me as sender.
            RaiseEvent Contacts_Vendor_FindByUserIdCompleted(Me, New Contacts_Vendor_FindByUserIdCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Contacts_Vendor_ReplacementTa"& _ 
        "gs", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Contacts_Vendor_ReplacementTags(ByRef token As AuthenticationToken, ByVal instance As Vendor) As EmailTemplateTag()
        ' The whole Vendor instance is serialized into the request rather than an identifier, so
        ' its field values at call time are what the service receives.
        Dim results() As Object = Me.Invoke("Contacts_Vendor_ReplacementTags", New Object() {token, instance})
        ' The token is written back first, then index 0 is cast to an EmailTemplateTag array.
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),EmailTemplateTag())
    End Function
    
    '''<remarks/>
    Public Function BeginContacts_Vendor_ReplacementTags(ByVal token As AuthenticationToken, ByVal instance As Vendor, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Sends the same two values as the blocking form, in the same order. The token is returned
        ' only later, through EndContacts_Vendor_ReplacementTags.
        Return Me.BeginInvoke("Contacts_Vendor_ReplacementTags", New Object() {token, instance}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndContacts_Vendor_ReplacementTags(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As EmailTemplateTag()
        ' EndInvoke rethrows any failure of the remote call, so no token is written back when the
        ' call fails.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),EmailTemplateTag())
    End Function
    
    '''<remarks/>
    Public Overloads Sub Contacts_Vendor_ReplacementTagsAsync(ByVal token As AuthenticationToken, ByVal instance As Vendor)
        Me.Contacts_Vendor_ReplacementTagsAsync(token, instance, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Contacts_Vendor_ReplacementTagsAsync(ByVal token As AuthenticationToken, ByVal instance As Vendor, ByVal userState As Object)
        ' Each operation has its own cached delegate, so tag completions reach only
        ' OnContacts_Vendor_ReplacementTagsOperationCompleted.
        If (Me.Contacts_Vendor_ReplacementTagsOperationCompleted Is Nothing) Then
            Me.Contacts_Vendor_ReplacementTagsOperationCompleted = AddressOf Me.OnContacts_Vendor_ReplacementTagsOperationCompleted
        End If
        Me.InvokeAsync("Contacts_Vendor_ReplacementTags", New Object() {token, instance}, Me.Contacts_Vendor_ReplacementTagsOperationCompleted, userState)
    End Sub
    
    '''<remarks/>
    Private Sub OnContacts_Vendor_ReplacementTagsOperationCompleted(ByVal arg As Object)
        ' Error and Cancelled are forwarded unchanged. A failed or cancelled call still raises the
        ' event, so subscribers must check those values before using the result.
        If (Not (Me.Contacts_Vendor_ReplacementTagsCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Contacts_Vendor_ReplacementTagsCompleted(Me, New Contacts_Vendor_ReplacementTagsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Content_ComponentSetting_Fi"& _ 
        "ndAllByComponentId", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Content_ComponentSetting_FindAllByComponentId(ByRef token As AuthenticationToken, ByVal componentId As String) As ComponentSetting()
        ' componentId alone selects the settings, and the reply is an array covering every setting
        ' the service returns for it.
        Dim results() As Object = Me.Invoke("Content_ComponentSetting_FindAllByComponentId", New Object() {token, componentId})
        token = CType(results(1),AuthenticationToken)
        ' A Nothing element passes through CType as Nothing rather than becoming an empty array.
        Return CType(results(0),ComponentSetting())
    End Function
    
    '''<remarks/>
    Public Function BeginContent_ComponentSetting_FindAllByComponentId(ByVal token As AuthenticationToken, ByVal componentId As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' The argument order, token then componentId, matches the blocking form, because the
        ' request is built by position.
        Return Me.BeginInvoke("Content_ComponentSetting_FindAllByComponentId", New Object() {token, componentId}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndContent_ComponentSetting_FindAllByComponentId(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As ComponentSetting()
        ' Must receive the IAsyncResult from BeginContent_ComponentSetting_FindAllByComponentId.
        ' Index 0 holds a ComponentSetting array, and index 1 holds the token.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),ComponentSetting())
    End Function
    
    '''<remarks/>
    Public Overloads Sub Content_ComponentSetting_FindAllByComponentIdAsync(ByVal token As AuthenticationToken, ByVal componentId As String)
        Me.Content_ComponentSetting_FindAllByComponentIdAsync(token, componentId, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Content_ComponentSetting_FindAllByComponentIdAsync(ByVal token As AuthenticationToken, ByVal componentId As String, ByVal userState As Object)
        ' Lazily wires the private handler. Until the first Async call the field is Nothing, and
        ' later calls reuse it.
        If (Me.Content_ComponentSetting_FindAllByComponentIdOperationCompleted Is Nothing) Then
            Me.Content_ComponentSetting_FindAllByComponentIdOperationCompleted = AddressOf Me.OnContent_ComponentSetting_FindAllByComponentIdOperationCompleted
        End If
        ' The completion goes through the cached delegate to
        ' OnContent_ComponentSetting_FindAllByComponentIdOperationCompleted, which raises the
        ' event only when someone subscribes.
        Me.InvokeAsync("Content_ComponentSetting_FindAllByComponentId", New Object() {token, componentId}, Me.Content_ComponentSetting_FindAllByComponentIdOperationCompleted, userState)
    End Sub
    
    '''<remarks/>
    Private Sub OnContent_ComponentSetting_FindAllByComponentIdOperationCompleted(ByVal arg As Object)
        If (Not (Me.Content_ComponentSetting_FindAllByComponentIdCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The raw Results array is passed through, so the settings array stays at index 0 and
            ' the token at index 1.
            RaiseEvent Content_ComponentSetting_FindAllByComponentIdCompleted(Me, New Content_ComponentSetting_FindAllByComponentIdCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Content_ComponentSetting_Fi"& _ 
        "ndSetting", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Content_ComponentSetting_FindSetting(ByRef token As AuthenticationToken, ByVal componentId As String, ByVal settingName As String) As ComponentSetting
        ' Three values are sent: the token, then componentId and settingName, which together pick
        ' one setting within the component.
        Dim results() As Object = Me.Invoke("Content_ComponentSetting_FindSetting", New Object() {token, componentId, settingName})
        token = CType(results(1),AuthenticationToken)
        ' Returns a single ComponentSetting rather than an array, unlike FindAllByComponentId. A
        ' Nothing element comes back as Nothing.
        Return CType(results(0),ComponentSetting)
    End Function
    
    '''<remarks/>
    Public Function BeginContent_ComponentSetting_FindSetting(ByVal token As AuthenticationToken, ByVal componentId As String, ByVal settingName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' settingName must follow componentId, in the same order as the blocking form, because the
        ' values are bound by position.
        Return Me.BeginInvoke("Content_ComponentSetting_FindSetting", New Object() {token, componentId, settingName}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndContent_ComponentSetting_FindSetting(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As ComponentSetting
        ' EndInvoke waits for the call that BeginContent_ComponentSetting_FindSetting started and
        ' rethrows its failures. The token is then updated from index 1.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),ComponentSetting)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Content_ComponentSetting_FindSettingAsync(ByVal token As AuthenticationToken, ByVal componentId As String, ByVal settingName As String)
        Me.Content_ComponentSetting_FindSettingAsync(token, componentId, settingName, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Content_ComponentSetting_FindSettingAsync(ByVal token As AuthenticationToken, ByVal componentId As String, ByVal settingName As String, ByVal userState As Object)
        If (Me.Content_ComponentSetting_FindSettingOperationCompleted Is Nothing) Then
            Me.Content_ComponentSetting_FindSettingOperationCompleted = AddressOf Me.OnContent_ComponentSetting_FindSettingOperationCompleted
        End If
        ' The argument array holds three values, in the same order as the blocking and Begin
        ' forms.
        Me.InvokeAsync("Content_ComponentSetting_FindSetting", New Object() {token, componentId, settingName}, Me.Content_ComponentSetting_FindSettingOperationCompleted, userState)
    End Sub
    
    '''<remarks/>
    Private Sub OnContent_ComponentSetting_FindSettingOperationCompleted(ByVal arg As Object)
        If (Not (Me.Content_ComponentSetting_FindSettingCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Builds the FindSetting args from the completion values and raises the event on the
            ' context captured at call time.
            RaiseEvent Content_ComponentSetting_FindSettingCompleted(Me, New Content_ComponentSetting_FindSettingCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Content_ComponentSetting_Save"& _ 
        "", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Content_ComponentSetting_Save(ByRef token As AuthenticationToken, ByVal c As ComponentSetting) As Boolean
        ' The ComponentSetting is serialized whole into the request. Only token and the return
        ' value are assigned from the response, so c itself is left unchanged.
        Dim results() As Object = Me.Invoke("Content_ComponentSetting_Save", New Object() {token, c})
        token = CType(results(1),AuthenticationToken)
        ' With Option Strict Off, CType accepts the Object element. A Nothing element converts to
        ' False, so a missing result reads the same as a reported failure.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginContent_ComponentSetting_Save(ByVal token As AuthenticationToken, ByVal c As ComponentSetting, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Returns an IAsyncResult for EndContent_ComponentSetting_Save. The object c is serialized
        ' when the request is written.
        Return Me.BeginInvoke("Content_ComponentSetting_Save", New Object() {token, c}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndContent_ComponentSetting_Save(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        ' Same Boolean conversion as the blocking form: Nothing converts to False.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Content_ComponentSetting_SaveAsync(ByVal token As AuthenticationToken, ByVal c As ComponentSetting)
        Me.Content_ComponentSetting_SaveAsync(token, c, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Content_ComponentSetting_SaveAsync(ByVal token As AuthenticationToken, ByVal c As ComponentSetting, ByVal userState As Object)
        If (Me.Content_ComponentSetting_SaveOperationCompleted Is Nothing) Then
            Me.Content_ComponentSetting_SaveOperationCompleted = AddressOf Me.OnContent_ComponentSetting_SaveOperationCompleted
        End If
        ' The cached delegate routes the completion to
        ' OnContent_ComponentSetting_SaveOperationCompleted, and userState is handed back
        ' unchanged in the event args.
        Me.InvokeAsync("Content_ComponentSetting_Save", New Object() {token, c}, Me.Content_ComponentSetting_SaveOperationCompleted, userState)
    End Sub
    
    '''<remarks/>
    Private Sub OnContent_ComponentSetting_SaveOperationCompleted(ByVal arg As Object)
        If (Not (Me.Content_ComponentSetting_SaveCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The Boolean still sits inside the raw Results array at index 0, and the args type
            ' receives the array as-is.
            RaiseEvent Content_ComponentSetting_SaveCompleted(Me, New Content_ComponentSetting_SaveCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Content_ComponentSetting_De"& _ 
        "leteByComponentId", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Content_ComponentSetting_DeleteByComponentId(ByRef token As AuthenticationToken, ByVal componentId As String) As Boolean
        ' Sends only the token and componentId. The Boolean at results(0) is the service's answer.
        Dim results() As Object = Me.Invoke("Content_ComponentSetting_DeleteByComponentId", New Object() {token, componentId})
        token = CType(results(1),AuthenticationToken)
        ' False can mean the service reported failure or that no value came back, because Nothing
        ' converts to False.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginContent_ComponentSetting_DeleteByComponentId(ByVal token As AuthenticationToken, ByVal componentId As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Uses the same two-value argument array as the blocking form, and its token comes back
        ' only through EndContent_ComponentSetting_DeleteByComponentId.
        Return Me.BeginInvoke("Content_ComponentSetting_DeleteByComponentId", New Object() {token, componentId}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndContent_ComponentSetting_DeleteByComponentId(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        ' Index 0 is converted to Boolean after the token is written back, so the caller's token
        ' is current even when the result is False.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Content_ComponentSetting_DeleteByComponentIdAsync(ByVal token As AuthenticationToken, ByVal componentId As String)
        Me.Content_ComponentSetting_DeleteByComponentIdAsync(token, componentId, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Content_ComponentSetting_DeleteByComponentIdAsync(ByVal token As AuthenticationToken, ByVal componentId As String, ByVal userState As Object)
        ' Sets the DeleteByComponentId delegate field on the first call only. It stays set for the
        ' life of this instance.
        If (Me.Content_ComponentSetting_DeleteByComponentIdOperationCompleted Is Nothing) Then
            Me.Content_ComponentSetting_DeleteByComponentIdOperationCompleted = AddressOf Me.OnContent_ComponentSetting_DeleteByComponentIdOperationCompleted
        End If
        ' InvokeAsync returns without waiting, and the outcome arrives only through the Completed
        ' event.
        Me.InvokeAsync("Content_ComponentSetting_DeleteByComponentId", New Object() {token, componentId}, Me.Content_ComponentSetting_DeleteByComponentIdOperationCompleted, userState)
    End Sub
    
    '''<remarks/>
    Private Sub OnContent_ComponentSetting_DeleteByComponentIdOperationCompleted(ByVal arg As Object)
        If (Not (Me.Content_ComponentSetting_DeleteByComponentIdCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Raised on the captured context with Me as sender and the raw results, error, cancel
            ' flag and userState.
            RaiseEvent Content_ComponentSetting_DeleteByComponentIdCompleted(Me, New Content_ComponentSetting_DeleteByComponentIdCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Content_ComponentSetting_Co"& _ 
        "pyTo", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Content_ComponentSetting_CopyTo(ByRef token As AuthenticationToken, ByVal instance As ComponentSetting, ByVal newSetting As ComponentSetting) As Boolean
        ' instance and newSetting are sent in that order. Swapping them would swap their roles in
        ' the request, because the values are bound by position.
        Dim results() As Object = Me.Invoke("Content_ComponentSetting_CopyTo", New Object() {token, instance, newSetting})
        token = CType(results(1),AuthenticationToken)
        ' The Boolean result follows the same rule as Save and Delete: a Nothing element converts
        ' to False.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginContent_ComponentSetting_CopyTo(ByVal token As AuthenticationToken, ByVal instance As ComponentSetting, ByVal newSetting As ComponentSetting, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Both ComponentSetting objects go into the argument array with the token, in the order
        ' the blocking form uses.
        Return Me.BeginInvoke("Content_ComponentSetting_CopyTo", New Object() {token, instance, newSetting}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndContent_ComponentSetting_CopyTo(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' EndInvoke must get the IAsyncResult from BeginContent_ComponentSetting_CopyTo, and any
        ' failure of that call is rethrown here.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Content_ComponentSetting_CopyToAsync(ByVal token As AuthenticationToken, ByVal instance As ComponentSetting, ByVal newSetting As ComponentSetting)
        ' Forwards to the four-argument overload with Nothing as userState, so this call has no
        ' caller key for CancelAsync.
        Me.Content_ComponentSetting_CopyToAsync(token, instance, newSetting, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Content_ComponentSetting_CopyToAsync(ByVal token As AuthenticationToken, ByVal instance As ComponentSetting, ByVal newSetting As ComponentSetting, ByVal userState As Object)
        If (Me.Content_ComponentSetting_CopyToOperationCompleted Is Nothing) Then
            Me.Content_ComponentSetting_CopyToOperationCompleted = AddressOf Me.OnContent_ComponentSetting_CopyToOperationCompleted
        End If
        ' The three-value argument array and the cached delegate route this completion to
        ' OnContent_ComponentSetting_CopyToOperationCompleted.
        Me.InvokeAsync("Content_ComponentSetting_CopyTo", New Object() {token, instance, newSetting}, Me.Content_ComponentSetting_CopyToOperationCompleted, userState)
    End Sub
    
    '''<remarks/>
    Private Sub OnContent_ComponentSetting_CopyToOperationCompleted(ByVal arg As Object)
        If (Not (Me.Content_ComponentSetting_CopyToCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' As in every handler here, Error and Cancelled are forwarded unchanged, so
            ' subscribers must check them before reading the Boolean.
            RaiseEvent Content_ComponentSetting_CopyToCompleted(Me, New Content_ComponentSetting_CopyToCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
End Class
