' Calls remote SOAP operations for fraud-rule checks, shipping-provider lookup and package
' handling, using the SoapHttpClientProtocol base class. Each operation can be called in three
' styles. The blocking method sends the request with Invoke and unpacks the response array. The
' Begin/End pair splits the same call around an IAsyncResult. The event-style Async overloads go
' through InvokeAsync, a private completion handler and a public Completed event. Every operation
' sends an AuthenticationToken first, and the blocking and End methods overwrite the caller's
' token with the one the server returns.
Option Strict On
Option Explicit On

Partial Public Class WebServices3
	Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
	
    '''<remarks/>
    Public Overloads Sub Security_FraudRule_FindAllAsync(ByVal token As AuthenticationToken, ByVal userState As Object)
        ' The completion delegate is built on the first event-style call and then reused, so every
        ' later call of this operation reports through the same private handler.
        If (Me.Security_FraudRule_FindAllOperationCompleted Is Nothing) Then
            ' AddressOf binds the handler to this proxy instance, so completions are raised by the
            ' object that started the call.
            Me.Security_FraudRule_FindAllOperationCompleted = AddressOf Me.OnSecurity_FraudRule_FindAllOperationCompleted
        End If
        ' Only the token goes into the request. InvokeAsync returns at once and the outcome
        ' arrives later through the handler. userState comes back in the event arguments and is
        ' also the key CancelAsync uses to cancel this particular call.
        Me.InvokeAsync("Security_FraudRule_FindAll", New Object() {token}, Me.Security_FraudRule_FindAllOperationCompleted, userState)
    End Sub
	
    ''' <summary>
    ''' InvokeAsync calls this when the request ends, whether it succeeded, failed or was cancelled.
    ''' arg is the InvokeCompletedEventArgs that the base class built.
    ''' </summary>
    Private Sub OnSecurity_FraudRule_FindAllOperationCompleted(ByVal arg As Object)
        ' Security_FraudRule_FindAllCompletedEvent is the backing field VB creates for the event.
        ' It is Nothing while no handler is attached, and in that case the result is dropped
        ' without building any event arguments.
        If (Not (Me.Security_FraudRule_FindAllCompletedEvent) Is Nothing) Then
            ' The cast is needed because the callback delegate takes a plain Object.
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Error and Cancelled are forwarded unchanged, so a failed call still raises the
            ' event, with its exception carried in Error rather than thrown here.
            RaiseEvent Security_FraudRule_FindAllCompleted(Me, New Security_FraudRule_FindAllCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
	
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Security_Fraud" & _ 
        "Rule_HasViolations", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
    Public Function Security_FraudRule_HasViolations(ByRef token As AuthenticationToken, ByVal d As FraudCheckData) As Boolean
        ' Invoke blocks until the response arrives and throws on a SOAP fault or transport error.
        ' Its array holds the return value at index 0, followed by each ByRef parameter in
        ' declaration order. Only token is ByRef here, so the array has two elements and d is
        ' never sent back.
        Dim results() As Object = Me.Invoke("Security_FraudRule_HasViolations", New Object() {token, d})
        ' The server's token replaces the caller's variable, so a following call should pass this
        ' updated token rather than the one originally supplied.
        token = CType(results(1),AuthenticationToken)
        ' CType unboxes the server's Boolean answer for the FraudCheckData that was sent.
        Return CType(results(0),Boolean)
    End Function
	
    '''<remarks/>
    Public Function BeginSecurity_FraudRule_HasViolations(ByVal token As AuthenticationToken, ByVal d As FraudCheckData, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Starts the same request without blocking. token is ByVal here because the returned token
        ' is only available from the matching End call. callback runs when the response arrives,
        ' and asyncState is exposed as IAsyncResult.AsyncState.
        Return Me.BeginInvoke("Security_FraudRule_HasViolations", New Object() {token, d}, callback, asyncState)
    End Function
	
    '''<remarks/>
    Public Function EndSecurity_FraudRule_HasViolations(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' asyncResult must come from BeginSecurity_FraudRule_HasViolations. EndInvoke waits if the
        ' call is still running and rethrows any error the call hit.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        ' The layout matches the blocking call: index 1 is the returned token, copied into the
        ' caller's ByRef variable.
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
	
    '''<remarks/>
    Public Overloads Sub Security_FraudRule_HasViolationsAsync(ByVal token As AuthenticationToken, ByVal d As FraudCheckData)
        ' Passing Nothing as the user state means CancelAsync cannot single out this call later.
        Me.Security_FraudRule_HasViolationsAsync(token, d, Nothing)
    End Sub
	
    '''<remarks/>
    Public Overloads Sub Security_FraudRule_HasViolationsAsync(ByVal token As AuthenticationToken, ByVal d As FraudCheckData, ByVal userState As Object)
        ' The handler delegate is shared by every event-style HasViolations call on this proxy;
        ' results are told apart only by the userState each call passes.
        If (Me.Security_FraudRule_HasViolationsOperationCompleted Is Nothing) Then
            Me.Security_FraudRule_HasViolationsOperationCompleted = AddressOf Me.OnSecurity_FraudRule_HasViolationsOperationCompleted
        End If
        ' token and d must stay in this order, because the base class maps the object array to the
        ' request parameters by position.
        Me.InvokeAsync("Security_FraudRule_HasViolations", New Object() {token, d}, Me.Security_FraudRule_HasViolationsOperationCompleted, userState)
    End Sub
	
    ''' <summary>
    ''' Runs once per finished HasViolations request started through InvokeAsync.
    ''' </summary>
    Private Sub OnSecurity_FraudRule_HasViolationsOperationCompleted(ByVal arg As Object)
        ' No handler attached means nothing is raised and the Boolean result is discarded.
        If (Not (Me.Security_FraudRule_HasViolationsCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The whole Results array is handed to the event arguments. The token the server
            ' returned is not written back into any caller variable on this path.
            RaiseEvent Security_FraudRule_HasViolationsCompleted(Me, New Security_FraudRule_HasViolationsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
	
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Shipping_AvailablePr" & _ 
        "oviders_FindProviderById", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
    Public Function Shipping_AvailableProviders_FindProviderById(ByRef token As AuthenticationToken, ByVal providerId As String) As ShippingProvider
        ' With two parameters and only the token ByRef, results holds two values: the
        ' ShippingProvider at index 0 and the token at index 1.
        Dim results() As Object = Me.Invoke("Shipping_AvailableProviders_FindProviderById", New Object() {token, providerId})
        ' The token is updated before the provider is returned, so the caller's variable changes
        ' even when the provider is Nothing.
        token = CType(results(1),AuthenticationToken)
        ' CType on a class type is a reference cast, so a Nothing element stays Nothing and
        ' callers need to check the returned provider.
        Return CType(results(0),ShippingProvider)
    End Function
	
    '''<remarks/>
    Public Function BeginShipping_AvailableProviders_FindProviderById(ByVal token As AuthenticationToken, ByVal providerId As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' providerId is sent as given. No check happens on this side, so an empty or unknown id is
        ' left for the server to answer.
        Return Me.BeginInvoke("Shipping_AvailableProviders_FindProviderById", New Object() {token, providerId}, callback, asyncState)
    End Function
	
    '''<remarks/>
    Public Function EndShipping_AvailableProviders_FindProviderById(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As ShippingProvider
        ' EndInvoke accepts only the IAsyncResult from
        ' BeginShipping_AvailableProviders_FindProviderById and rethrows a fault raised during the
        ' call.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        ' The returned token overwrites the caller's variable, just as in the blocking method.
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),ShippingProvider)
    End Function
	
    '''<remarks/>
    Public Overloads Sub Shipping_AvailableProviders_FindProviderByIdAsync(ByVal token As AuthenticationToken, ByVal providerId As String)
        ' This overload forwards with a Nothing user state, leaving the request without a key for
        ' CancelAsync.
        Me.Shipping_AvailableProviders_FindProviderByIdAsync(token, providerId, Nothing)
    End Sub
	
    '''<remarks/>
    Public Overloads Sub Shipping_AvailableProviders_FindProviderByIdAsync(ByVal token As AuthenticationToken, ByVal providerId As String, ByVal userState As Object)
        ' The delegate is created lazily, once per proxy instance, and kept for all later lookups.
        If (Me.Shipping_AvailableProviders_FindProviderByIdOperationCompleted Is Nothing) Then
            Me.Shipping_AvailableProviders_FindProviderByIdOperationCompleted = AddressOf Me.OnShipping_AvailableProviders_FindProviderByIdOperationCompleted
        End If
        ' The request goes out on a background path, and this method returns before the provider
        ' is known.
        Me.InvokeAsync("Shipping_AvailableProviders_FindProviderById", New Object() {token, providerId}, Me.Shipping_AvailableProviders_FindProviderByIdOperationCompleted, userState)
    End Sub
	
    ''' <summary>
    ''' Receives the base class's InvokeCompletedEventArgs for a finished provider lookup.
    ''' </summary>
    Private Sub OnShipping_AvailableProviders_FindProviderByIdOperationCompleted(ByVal arg As Object)
        ' Checking the event's backing field avoids creating arguments when no one has subscribed.
        If (Not (Me.Shipping_AvailableProviders_FindProviderByIdCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Results, Error, Cancelled and UserState pass through unchanged, so the handler sees
            ' exactly what the base class reported.
            RaiseEvent Shipping_AvailableProviders_FindProviderByIdCompleted(Me, New Shipping_AvailableProviders_FindProviderByIdCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
	
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Shipping_Package_Item" & _ 
        "sToXml", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
    Public Function Shipping_Package_ItemsToXml(ByRef token As AuthenticationToken, ByVal instance As Package) As String
        ' instance is serialized into the request. Because only token is ByRef, the response array
        ' carries just the string and the token, and changes the server makes to the Package are
        ' not returned.
        Dim results() As Object = Me.Invoke("Shipping_Package_ItemsToXml", New Object() {token, instance})
        ' The token at index 1 replaces the caller's token before the string is handed back.
        token = CType(results(1),AuthenticationToken)
        ' The XML text arrives as a plain String in index 0 and is returned without any parsing
        ' here.
        Return CType(results(0),String)
    End Function
	
    '''<remarks/>
    Public Function BeginShipping_Package_ItemsToXml(ByVal token As AuthenticationToken, ByVal instance As Package, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Arguments go in the same order as in the blocking call: token, then instance.
        Return Me.BeginInvoke("Shipping_Package_ItemsToXml", New Object() {token, instance}, callback, asyncState)
    End Function
	
    '''<remarks/>
    Public Function EndShipping_Package_ItemsToXml(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As String
        ' Must be paired with the IAsyncResult from BeginShipping_Package_ItemsToXml. A transport
        ' or SOAP error surfaces here rather than in Begin.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),String)
    End Function
	
    '''<remarks/>
    Public Overloads Sub Shipping_Package_ItemsToXmlAsync(ByVal token As AuthenticationToken, ByVal instance As Package)
        ' Forwards with no user state, so concurrent calls made through this overload cannot be
        ' told apart in the event.
        Me.Shipping_Package_ItemsToXmlAsync(token, instance, Nothing)
    End Sub
	
    '''<remarks/>
    Public Overloads Sub Shipping_Package_ItemsToXmlAsync(ByVal token As AuthenticationToken, ByVal instance As Package, ByVal userState As Object)
        ' The shared handler is created on the first event-style ItemsToXml call.
        If (Me.Shipping_Package_ItemsToXmlOperationCompleted Is Nothing) Then
            Me.Shipping_Package_ItemsToXmlOperationCompleted = AddressOf Me.OnShipping_Package_ItemsToXmlOperationCompleted
        End If
        ' The request is queued with the same argument order as the blocking method.
        Me.InvokeAsync("Shipping_Package_ItemsToXml", New Object() {token, instance}, Me.Shipping_Package_ItemsToXmlOperationCompleted, userState)
    End Sub
	
    Private Sub OnShipping_Package_ItemsToXmlOperationCompleted(ByVal arg As Object)
        ' No subscribers means the XML result is dropped silently.
        If (Not (Me.Shipping_Package_ItemsToXmlCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The event arguments receive the raw Results array, with the string at index 0 as in
            ' the blocking method.
            RaiseEvent Shipping_Package_ItemsToXmlCompleted(Me, New Shipping_Package_ItemsToXmlCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
	
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Shipping_Package_Item" & _ 
        "sFromXml", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
    Public Function Shipping_Package_ItemsFromXml(ByRef token As AuthenticationToken, ByVal instance As Package, ByVal data As String) As Boolean
        ' Three arguments go out, but only two values come back: the Boolean at index 0 and the
        ' token at index 1. instance and data are ByVal, so the local Package is not filled from
        ' data on this side; any loading happens only on the server's copy.
        Dim results() As Object = Me.Invoke("Shipping_Package_ItemsFromXml", New Object() {token, instance, data})
        ' The caller's token is overwritten with the one the server returned.
        token = CType(results(1),AuthenticationToken)
        ' The Boolean is the server's report for the call.
        Return CType(results(0),Boolean)
    End Function
	
    '''<remarks/>
    Public Function BeginShipping_Package_ItemsFromXml(ByVal token As AuthenticationToken, ByVal instance As Package, ByVal data As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Argument order must match the blocking call, token, instance, data, because the request
        ' parameters are matched by position.
        Return Me.BeginInvoke("Shipping_Package_ItemsFromXml", New Object() {token, instance, data}, callback, asyncState)
    End Function
	
    '''<remarks/>
    Public Function EndShipping_Package_ItemsFromXml(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' The IAsyncResult must come from BeginShipping_Package_ItemsFromXml. EndInvoke blocks
        ' until that call has finished.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        ' Index 1 again holds the returned token. instance and data do not appear in the result
        ' array.
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
	
    '''<remarks/>
    Public Overloads Sub Shipping_Package_ItemsFromXmlAsync(ByVal token As AuthenticationToken, ByVal instance As Package, ByVal data As String)
        ' Forwards with a Nothing user state, so this call cannot be cancelled individually.
        Me.Shipping_Package_ItemsFromXmlAsync(token, instance, data, Nothing)
    End Sub
	
    '''<remarks/>
    Public Overloads Sub Shipping_Package_ItemsFromXmlAsync(ByVal token As AuthenticationToken, ByVal instance As Package, ByVal data As String, ByVal userState As Object)
        ' One delegate serves every event-style ItemsFromXml call made through this proxy
        ' instance.
        If (Me.Shipping_Package_ItemsFromXmlOperationCompleted Is Nothing) Then
            Me.Shipping_Package_ItemsFromXmlOperationCompleted = AddressOf Me.OnShipping_Package_ItemsFromXmlOperationCompleted
        End If
        ' All three inputs are sent together, and the method returns before the server answers.
        Me.InvokeAsync("Shipping_Package_ItemsFromXml", New Object() {token, instance, data}, Me.Shipping_Package_ItemsFromXmlOperationCompleted, userState)
    End Sub
	
    Private Sub OnShipping_Package_ItemsFromXmlOperationCompleted(ByVal arg As Object)
        ' Without a subscriber nothing happens, and the Boolean outcome is lost.
        If (Not (Me.Shipping_Package_ItemsFromXmlCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Error is forwarded instead of thrown, so a failed call is seen only by reading the
            ' event arguments.
            RaiseEvent Shipping_Package_ItemsFromXmlCompleted(Me, New Shipping_Package_ItemsFromXmlCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
	
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Shipping_Package_Ship" _ 
        , RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
    Public Function Shipping_Package_Ship(ByRef token As AuthenticationToken, ByVal instance As Package) As Boolean
        ' Only the token comes back besides the Boolean. The Package passed in is not updated from
        ' the response, so any shipping state the server records must be read back with another
        ' call, such as Shipping_Package_FindByBvin.
        Dim results() As Object = Me.Invoke("Shipping_Package_Ship", New Object() {token, instance})
        ' The returned token overwrites the caller's token, keeping it current for the next
        ' request.
        token = CType(results(1),AuthenticationToken)
        ' The Boolean is the server's answer to the Ship request for this Package.
        Return CType(results(0),Boolean)
    End Function
	
    '''<remarks/>
    Public Function BeginShipping_Package_Ship(ByVal token As AuthenticationToken, ByVal instance As Package, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Starts the Ship request without blocking; the Boolean and the token are collected later
        ' by EndShipping_Package_Ship.
        Return Me.BeginInvoke("Shipping_Package_Ship", New Object() {token, instance}, callback, asyncState)
    End Function
	
    '''<remarks/>
    Public Function EndShipping_Package_Ship(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' EndInvoke rethrows any fault from the Ship call, so errors appear here and not in Begin.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
	
    '''<remarks/>
    Public Overloads Sub Shipping_Package_ShipAsync(ByVal token As AuthenticationToken, ByVal instance As Package)
        ' Forwards with no user state, so this call has no key for CancelAsync.
        Me.Shipping_Package_ShipAsync(token, instance, Nothing)
    End Sub
	
    '''<remarks/>
    Public Overloads Sub Shipping_Package_ShipAsync(ByVal token As AuthenticationToken, ByVal instance As Package, ByVal userState As Object)
        ' The handler delegate is created once and reused for every later event-style Ship call.
        If (Me.Shipping_Package_ShipOperationCompleted Is Nothing) Then
            Me.Shipping_Package_ShipOperationCompleted = AddressOf Me.OnShipping_Package_ShipOperationCompleted
        End If
        ' The Package is serialized when the request is sent, so changes made to instance after
        ' this point may not reach the server.
        Me.InvokeAsync("Shipping_Package_Ship", New Object() {token, instance}, Me.Shipping_Package_ShipOperationCompleted, userState)
    End Sub
	
    Private Sub OnShipping_Package_ShipOperationCompleted(ByVal arg As Object)
        ' The event is raised only when at least one handler is attached.
        If (Not (Me.Shipping_Package_ShipCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The Boolean reaches the handler inside Results, and the returned token is not copied
            ' back to any caller variable.
            RaiseEvent Shipping_Package_ShipCompleted(Me, New Shipping_Package_ShipCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
	
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Shipping_Package_Find" & _ 
        "DeclaredValue", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
    Public Function Shipping_Package_FindDeclaredValue(ByRef token As AuthenticationToken, ByVal instance As Package) As Decimal
        ' The Decimal comes back boxed at index 0, and CType unboxes it. A Nothing element would
        ' convert to 0 rather than throw.
        Dim results() As Object = Me.Invoke("Shipping_Package_FindDeclaredValue", New Object() {token, instance})
        ' The token is refreshed even though the call only reads a value.
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Decimal)
    End Function
	
    '''<remarks/>
    Public Function BeginShipping_Package_FindDeclaredValue(ByVal token As AuthenticationToken, ByVal instance As Package, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Arguments are token then instance, and the Decimal is retrieved later through
        ' EndShipping_Package_FindDeclaredValue.
        Return Me.BeginInvoke("Shipping_Package_FindDeclaredValue", New Object() {token, instance}, callback, asyncState)
    End Function
	
    '''<remarks/>
    Public Function EndShipping_Package_FindDeclaredValue(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Decimal
        ' Pair with the IAsyncResult from BeginShipping_Package_FindDeclaredValue. EndInvoke waits
        ' if needed.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        ' Same unboxing as the blocking method, so the declared value is a Decimal with no
        ' rounding applied here.
        Return CType(results(0),Decimal)
    End Function
	
    '''<remarks/>
    Public Overloads Sub Shipping_Package_FindDeclaredValueAsync(ByVal token As AuthenticationToken, ByVal instance As Package)
        ' Calls the full overload with a Nothing user state.
        Me.Shipping_Package_FindDeclaredValueAsync(token, instance, Nothing)
    End Sub
	
    '''<remarks/>
    Public Overloads Sub Shipping_Package_FindDeclaredValueAsync(ByVal token As AuthenticationToken, ByVal instance As Package, ByVal userState As Object)
        ' The delegate field is filled once and then shared by every event-style declared-value
        ' request.
        If (Me.Shipping_Package_FindDeclaredValueOperationCompleted Is Nothing) Then
            Me.Shipping_Package_FindDeclaredValueOperationCompleted = AddressOf Me.OnShipping_Package_FindDeclaredValueOperationCompleted
        End If
        Me.InvokeAsync("Shipping_Package_FindDeclaredValue", New Object() {token, instance}, Me.Shipping_Package_FindDeclaredValueOperationCompleted, userState)
    End Sub
	
    Private Sub OnShipping_Package_FindDeclaredValueOperationCompleted(ByVal arg As Object)
        ' No subscriber means the computed value is discarded.
        If (Not (Me.Shipping_Package_FindDeclaredValueCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Results is passed through whole, with the Decimal still boxed at index 0.
            RaiseEvent Shipping_Package_FindDeclaredValueCompleted(Me, New Shipping_Package_FindDeclaredValueCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
	
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Shipping_Package_Find" & _ 
        "ByBvin", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
    Public Function Shipping_Package_FindByBvin(ByRef token As AuthenticationToken, ByVal bvin As String) As Package
        ' bvin is sent as given. The Package at index 0 is cast by reference, so if the server
        ' returns no package the caller receives Nothing.
        Dim results() As Object = Me.Invoke("Shipping_Package_FindByBvin", New Object() {token, bvin})
        ' As in every blocking call here, the caller's token variable is replaced before the
        ' result is returned.
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Package)
    End Function
	
    '''<remarks/>
    Public Function BeginShipping_Package_FindByBvin(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Begins the lookup and returns an IAsyncResult for EndShipping_Package_FindByBvin.
        Return Me.BeginInvoke("Shipping_Package_FindByBvin", New Object() {token, bvin}, callback, asyncState)
    End Function
	
    '''<remarks/>
    Public Function EndShipping_Package_FindByBvin(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Package
        ' Must receive the IAsyncResult from BeginShipping_Package_FindByBvin. A fault during the
        ' lookup is rethrown here.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Package)
    End Function
	
    '''<remarks/>
    Public Overloads Sub Shipping_Package_FindByBvinAsync(ByVal token As AuthenticationToken, ByVal bvin As String)
        ' Forwards with a Nothing user state.
        Me.Shipping_Package_FindByBvinAsync(token, bvin, Nothing)
    End Sub
	
    '''<remarks/>
    Public Overloads Sub Shipping_Package_FindByBvinAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal userState As Object)
        ' The lazily created delegate is shared by all event-style FindByBvin calls.
        If (Me.Shipping_Package_FindByBvinOperationCompleted Is Nothing) Then
            Me.Shipping_Package_FindByBvinOperationCompleted = AddressOf Me.OnShipping_Package_FindByBvinOperationCompleted
        End If
        ' The lookup runs without blocking, and its Package arrives through the completed event.
        Me.InvokeAsync("Shipping_Package_FindByBvin", New Object() {token, bvin}, Me.Shipping_Package_FindByBvinOperationCompleted, userState)
    End Sub
	
    Private Sub OnShipping_Package_FindByBvinOperationCompleted(ByVal arg As Object)
        ' Skips building event arguments when nothing is subscribed.
        If (Not (Me.Shipping_Package_FindByBvinCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The handler receives the Package inside Results, or the fault in Error.
            RaiseEvent Shipping_Package_FindByBvinCompleted(Me, New Shipping_Package_FindByBvinCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
	
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Shipping_Package_Find" & _ 
        "ByOrderID", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
    Public Function Shipping_Package_FindByOrderID(ByRef token As AuthenticationToken, ByVal bvin As String) As Package()
        ' The string is sent under the parameter name bvin, even though the operation name refers
        ' to an order. results(0) holds an array of Package and results(1) holds the token.
        Dim results() As Object = Me.Invoke("Shipping_Package_FindByOrderID", New Object() {token, bvin})
        token = CType(results(1),AuthenticationToken)
        ' The cast returns the same array reference without copying its elements.
        Return CType(results(0),Package())
    End Function
	
    '''<remarks/>
    Public Function BeginShipping_Package_FindByOrderID(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Same argument order as the blocking call: token, then the string identifier.
        Return Me.BeginInvoke("Shipping_Package_FindByOrderID", New Object() {token, bvin}, callback, asyncState)
    End Function
	
    '''<remarks/>
    Public Function EndShipping_Package_FindByOrderID(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Package()
        ' Accepts only the IAsyncResult from BeginShipping_Package_FindByOrderID. EndInvoke blocks
        ' until the array is available.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        ' The Package array from index 0 is returned as received.
        Return CType(results(0),Package())
    End Function
	
    '''<remarks/>
    Public Overloads Sub Shipping_Package_FindByOrderIDAsync(ByVal token As AuthenticationToken, ByVal bvin As String)
        ' Forwards with no user state, so the event cannot tell this call apart from other
        ' concurrent calls.
        Me.Shipping_Package_FindByOrderIDAsync(token, bvin, Nothing)
    End Sub
	
    '''<remarks/>
    Public Overloads Sub Shipping_Package_FindByOrderIDAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal userState As Object)
        ' Created once, this delegate handles the completion of every event-style FindByOrderID
        ' call.
        If (Me.Shipping_Package_FindByOrderIDOperationCompleted Is Nothing) Then
            Me.Shipping_Package_FindByOrderIDOperationCompleted = AddressOf Me.OnShipping_Package_FindByOrderIDOperationCompleted
        End If
        ' The request is sent asynchronously, and the Package array is delivered later through
        ' Shipping_Package_FindByOrderIDCompleted.
        Me.InvokeAsync("Shipping_Package_FindByOrderID", New Object() {token, bvin}, Me.Shipping_Package_FindByOrderIDOperationCompleted, userState)
    End Sub
	
    Private Sub OnShipping_Package_FindByOrderIDOperationCompleted(ByVal arg As Object)
        ' The event fires only while a handler is attached to it.
        If (Not (Me.Shipping_Package_FindByOrderIDCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The array arrives inside Results, and failures and cancellation are reported through
            ' Error and Cancelled.
            RaiseEvent Shipping_Package_FindByOrderIDCompleted(Me, New Shipping_Package_FindByOrderIDCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
	
End Class
