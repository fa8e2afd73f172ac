' Acts as a SOAP client for a remote web service with three operations: fetching user names for an
' authentication token, listing all shipping providers, and fetching one provider by its Bvin.
' Bvc5Service offers each operation in three forms: a blocking call, a Begin/End pair, and an
' event-based Async call. Every form hands the operation name and an argument array to the base
' SoapHttpClientProtocol, then casts element 0 of the returned object array to the declared type.
' On the event path, a cached callback field turns the base completion into a typed EventArgs
' whose Result rethrows any error. The Url and UseDefaultCredentials overrides share one flag, so
' default credentials chosen automatically for a local address are dropped when the address moves
' elsewhere; AuthenticationToken, BusinessEntityBase and ShippingProvider are plain property
' holders that XmlSerializer reads from and writes to the messages.
Option Strict Off
Option Explicit On

Imports GaldeVan.ShipperService.Bvc5.BVC5Services3
Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace Global.GaldeVan.ShipperService.Bvc5.MissingBVC5Services3

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="Bvc5ServiceSoap", [Namespace]:="http://galdevan.net/bvc5/"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(BusinessEntityBase))>  _
    Partial Public Class Bvc5Service
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Completion callback handed to InvokeAsync for GetUserNames. It stays Nothing until the
        ''' first Async call creates it, and every later call reuses it, so no delegate is allocated
        ''' per request.
        ''' </summary>
        Private Membership_UserAccount_GetUserNamesOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Same lazily created completion callback, used for FindAll.
        ''' </summary>
        Private Shipping_ShippingProvider_FindAllOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Same lazily created completion callback, used for FindByBvin.
        ''' </summary>
        Private Shipping_ShippingProvider_FindByBvinOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Becomes True once the caller sets UseDefaultCredentials through the shadowing property,
        ''' or when the constructor's address is not local. While it is False, the Url setter may
        ''' switch default credentials off again, because they were only turned on automatically.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        ''' <summary>
        ''' The default address names no port, so System.Uri reports 80 for http. Since 80 is below
        ''' 1024, IsLocalFileSystemWebService returns False and the Else branch marks credentials as
        ''' explicit. Only an address on the local host at port 1024 or higher takes the first
        ''' branch.
        ''' </summary>
        Public Sub New()
            MyBase.New
            Me.Url = "http://localhost/shipperservicebvc5/services/Bvc5Service.asmx"
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                ' The assignment above goes through the shadowing setter, which sets the flag
                ' True. Resetting it here records that default credentials were chosen
                ' automatically, so a later move to a non-local Url can undo them.
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Shadows the base Url so that changing the address can also undo automatically chosen
        ''' default credentials; the getter only reads the base value.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' Default credentials are switched off only when all three conditions hold: the
                ' current address is local, the caller never set credentials explicitly, and the
                ' new address is not local. For example, moving from localhost at port 8080 to a
                ' remote host at port 80 clears them, while moving between two local ports leaves
                ' them on. The old address is checked before MyBase.Url is overwritten; reversing
                ' that order would compare the new address with itself.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    MyBase.UseDefaultCredentials = false
                End If
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Every assignment through this property marks the choice as explicit, even when the value
        ''' equals the current one. After that, later Url changes never override what the caller
        ''' set.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        Public Event Membership_UserAccount_GetUserNamesCompleted As Membership_UserAccount_GetUserNamesCompletedEventHandler
        
        Public Event Shipping_ShippingProvider_FindAllCompleted As Shipping_ShippingProvider_FindAllCompletedEventHandler
        
        Public Event Shipping_ShippingProvider_FindByBvinCompleted As Shipping_ShippingProvider_FindByBvinCompletedEventHandler
        
        ''' <summary>
        ''' Blocks until the response arrives. Invoke finds the web method by this name string,
        ''' which must match the name of this method, and serializes the array entries in the
        ''' method's parameter order. A SOAP fault returned by the server surfaces as a
        ''' SoapException thrown from Invoke.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://galdevan.net/bvc5/Membership_UserAccount_GetUserNames", RequestNamespace:="http://galdevan.net/bvc5/", ResponseNamespace:="http://galdevan.net/bvc5/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Membership_UserAccount_GetUserNames(ByVal token As AuthenticationToken) As String()
            Dim results() As Object = Me.Invoke("Membership_UserAccount_GetUserNames", New Object() {token})
            ' With Option Strict Off this cast is checked at run time; a Nothing element passes
            ' through as Nothing rather than becoming an empty array.
            Return CType(results(0),String())
        End Function
        
        ''' <summary>
        ''' Starts the call and returns at once, passing the callback and asyncState straight to
        ''' BeginInvoke. The matching End method must later receive the returned IAsyncResult to
        ''' obtain the value or the exception.
        ''' </summary>
        Public Function BeginMembership_UserAccount_GetUserNames(ByVal token As AuthenticationToken, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("Membership_UserAccount_GetUserNames", New Object() {token}, callback, asyncState)
        End Function
        
        Public Function EndMembership_UserAccount_GetUserNames(ByVal asyncResult As System.IAsyncResult) As String()
            ' EndInvoke waits if the call has not finished, and rethrows any error from the call
            ' before the cast runs.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String())
        End Function
        
        ''' <summary>
        ''' Convenience overload that passes Nothing as the user state.
        ''' </summary>
        Public Overloads Sub Membership_UserAccount_GetUserNamesAsync(ByVal token As AuthenticationToken)
            Me.Membership_UserAccount_GetUserNamesAsync(token, Nothing)
        End Sub
        
        ''' <summary>
        ''' Event-based path: InvokeAsync returns at once and later calls the cached callback with
        ''' the outcome, which then raises Membership_UserAccount_GetUserNamesCompleted. The
        ''' userState object comes back in the event arguments, and CancelAsync uses it to identify
        ''' this call.
        ''' </summary>
        Public Overloads Sub Membership_UserAccount_GetUserNamesAsync(ByVal token As AuthenticationToken, ByVal userState As Object)
            If (Me.Membership_UserAccount_GetUserNamesOperationCompleted Is Nothing) Then
                Me.Membership_UserAccount_GetUserNamesOperationCompleted = AddressOf Me.OnMembership_UserAccount_GetUserNamesOperationCompleted
            End If
            Me.InvokeAsync("Membership_UserAccount_GetUserNames", New Object() {token}, Me.Membership_UserAccount_GetUserNamesOperationCompleted, userState)
        End Sub
        
        Private Sub OnMembership_UserAccount_GetUserNamesOperationCompleted(ByVal arg As Object)
            ' Reads the hidden backing field of the event. When nobody has subscribed, no
            ' arguments object is built and the outcome is dropped.
            If (Not (Me.Membership_UserAccount_GetUserNamesCompletedEvent) Is Nothing) Then
                ' The base class passes an InvokeCompletedEventArgs here. The error and
                ' cancellation flag are only copied, not thrown; they surface when a handler reads
                ' Result.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent Membership_UserAccount_GetUserNamesCompleted(Me, New Membership_UserAccount_GetUserNamesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same pattern as GetUserNames, but the reply is cast to an array of providers; a Nothing
        ''' reply stays Nothing after the cast.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://galdevan.net/bvc5/Shipping_ShippingProvider_FindAll", RequestNamespace:="http://galdevan.net/bvc5/", ResponseNamespace:="http://galdevan.net/bvc5/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Shipping_ShippingProvider_FindAll(ByVal token As AuthenticationToken) As ShippingProvider()
            Dim results() As Object = Me.Invoke("Shipping_ShippingProvider_FindAll", New Object() {token})
            Return CType(results(0),ShippingProvider())
        End Function
        
        Public Function BeginShipping_ShippingProvider_FindAll(ByVal token As AuthenticationToken, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("Shipping_ShippingProvider_FindAll", New Object() {token}, callback, asyncState)
        End Function
        
        Public Function EndShipping_ShippingProvider_FindAll(ByVal asyncResult As System.IAsyncResult) As ShippingProvider()
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),ShippingProvider())
        End Function
        
        Public Overloads Sub Shipping_ShippingProvider_FindAllAsync(ByVal token As AuthenticationToken)
            Me.Shipping_ShippingProvider_FindAllAsync(token, Nothing)
        End Sub
        
        Public Overloads Sub Shipping_ShippingProvider_FindAllAsync(ByVal token As AuthenticationToken, ByVal userState As Object)
            If (Me.Shipping_ShippingProvider_FindAllOperationCompleted Is Nothing) Then
                Me.Shipping_ShippingProvider_FindAllOperationCompleted = AddressOf Me.OnShipping_ShippingProvider_FindAllOperationCompleted
            End If
            ' Uses the same operation name and argument order as the blocking FindAll, so both
            ' paths send identical requests.
            Me.InvokeAsync("Shipping_ShippingProvider_FindAll", New Object() {token}, Me.Shipping_ShippingProvider_FindAllOperationCompleted, userState)
        End Sub
        
        Private Sub OnShipping_ShippingProvider_FindAllOperationCompleted(ByVal arg As Object)
            If (Not (Me.Shipping_ShippingProvider_FindAllCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent Shipping_ShippingProvider_FindAllCompleted(Me, New Shipping_ShippingProvider_FindAllCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends the token and then bvin, in the order of this method's parameters. The reply is
        ''' cast to a single ShippingProvider, and a Nothing element passes through the cast as
        ''' Nothing.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://galdevan.net/bvc5/Shipping_ShippingProvider_FindByBvin", RequestNamespace:="http://galdevan.net/bvc5/", ResponseNamespace:="http://galdevan.net/bvc5/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Shipping_ShippingProvider_FindByBvin(ByVal token As AuthenticationToken, ByVal bvin As String) As ShippingProvider
            Dim results() As Object = Me.Invoke("Shipping_ShippingProvider_FindByBvin", New Object() {token, bvin})
            Return CType(results(0),ShippingProvider)
        End Function
        
        Public Function BeginShipping_ShippingProvider_FindByBvin(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("Shipping_ShippingProvider_FindByBvin", New Object() {token, bvin}, callback, asyncState)
        End Function
        
        Public Function EndShipping_ShippingProvider_FindByBvin(ByVal asyncResult As System.IAsyncResult) As ShippingProvider
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),ShippingProvider)
        End Function
        
        Public Overloads Sub Shipping_ShippingProvider_FindByBvinAsync(ByVal token As AuthenticationToken, ByVal bvin As String)
            Me.Shipping_ShippingProvider_FindByBvinAsync(token, bvin, Nothing)
        End Sub
        
        Public Overloads Sub Shipping_ShippingProvider_FindByBvinAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal userState As Object)
            If (Me.Shipping_ShippingProvider_FindByBvinOperationCompleted Is Nothing) Then
                Me.Shipping_ShippingProvider_FindByBvinOperationCompleted = AddressOf Me.OnShipping_ShippingProvider_FindByBvinOperationCompleted
            End If
            ' Packs the two arguments in the same order as the blocking call, so the server sees
            ' identical parameters whichever path is used.
            Me.InvokeAsync("Shipping_ShippingProvider_FindByBvin", New Object() {token, bvin}, Me.Shipping_ShippingProvider_FindByBvinOperationCompleted, userState)
        End Sub
        
        Private Sub OnShipping_ShippingProvider_FindByBvinOperationCompleted(ByVal arg As Object)
            If (Not (Me.Shipping_ShippingProvider_FindByBvinCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent Shipping_ShippingProvider_FindByBvinCompleted(Me, New Shipping_ShippingProvider_FindByBvinCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Cancels the pending Async call that was started with this same userState object. Its
        ''' completion event then reports Cancelled, and reading its Result throws.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            Dim wsUri As System.Uri = New System.Uri(url)
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
    ''' <summary>
    ''' Abstract base for serialized entities that carry a Bvin and a LastUpdated stamp. The
    ''' XmlInclude lets XmlSerializer accept an AuthenticationToken wherever this base type appears.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1378"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://galdevan.net/bvc5/"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(AuthenticationToken))>  _
    Public MustInherit Class BusinessEntityBase
        
        Private bvinField As String
        
        ''' <summary>
        ''' Holds Date's default value until it is assigned or filled in by the serializer.
        ''' </summary>
        Private lastUpdatedField As Date
        
        Public Property Bvin() As String
            Get
                Return Me.bvinField
            End Get
            Set
                Me.bvinField = value
            End Set
        End Property
        
        Public Property LastUpdated() As Date
            Get
                Return Me.lastUpdatedField
            End Get
            Set
                Me.lastUpdatedField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1378"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://galdevan.net/bvc5/")>  _
    Partial Public Class AuthenticationToken
        Inherits BusinessEntityBase
        
        ''' <summary>
        ''' All five fields hold only what was assigned or deserialized, and nothing here computes
        ''' one from another. IsExpired is therefore not derived from the expiration dates, and
        ''' ExpirationDate and ExpirationDateUTC are not kept in step with each other.
        ''' </summary>
        Private userBvinField As String
        
        Private expirationDateField As Date
        
        Private expirationDateUTCField As Date
        
        Private isExpiredField As Boolean
        
        Private tokenRejectedField As Boolean
        
        '''<remarks/>
        Public Property UserBvin() As String
            Get
                Return Me.userBvinField
            End Get
            Set
                Me.userBvinField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ExpirationDate() As Date
            Get
                Return Me.expirationDateField
            End Get
            Set
                Me.expirationDateField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ExpirationDateUTC() As Date
            Get
                Return Me.expirationDateUTCField
            End Get
            Set
                Me.expirationDateUTCField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property IsExpired() As Boolean
            Get
                Return Me.isExpiredField
            End Get
            Set
                Me.isExpiredField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property TokenRejected() As Boolean
            Get
                Return Me.tokenRejectedField
            End Get
            Set
                Me.tokenRejectedField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.1378"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://galdevan.net/bvc5/")>  _
    Partial Public Class ShippingProvider
        
        ''' <summary>
        ''' ShippingProvider does not inherit BusinessEntityBase, so this Bvin is a separate field
        ''' and has no LastUpdated beside it.
        ''' </summary>
        Private bvinField As String
        
        Private nameField As String
        
        Public Property Bvin() As String
            Get
                Return Me.bvinField
            End Get
            Set
                Me.bvinField = value
            End Set
        End Property
        
        Public Property Name() As String
            Get
                Return Me.nameField
            End Get
            Set
                Me.nameField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Partial Class Membership_UserAccount_GetUserNamesCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' The raw object array from the call; element 0 holds the return value when the call
        ''' succeeded.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Declared Friend, so only code in this assembly, such as the proxy's completion handler,
        ''' can build these arguments. The exception and cancelled flag are stored by the base
        ''' class.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String()
            Get
                ' Throws if the call failed (the stored error wrapped in a
                ' TargetInvocationException) or was cancelled (an InvalidOperationException), so
                ' results(0) is only read after a successful call.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String())
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Partial Class Shipping_ShippingProvider_FindAllCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As ShippingProvider()
            Get
                Me.RaiseExceptionIfNecessary
                ' Same guard as GetUserNames: check Error and Cancelled first, or be ready to
                ' catch what Result raises.
                Return CType(Me.results(0),ShippingProvider())
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Partial Class Shipping_ShippingProvider_FindByBvinCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As ShippingProvider
            Get
                ' Same guard applies here; a successful call whose reply held no provider yields
                ' Nothing.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),ShippingProvider)
            End Get
        End Property
    End Class
End Namespace
