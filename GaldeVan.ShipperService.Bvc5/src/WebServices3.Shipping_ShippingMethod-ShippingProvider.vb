' Forwards shipping-method property conversion, rate lookups, tracking-link lookups, service-code
' listing and group optimization to a remote SOAP service through this client proxy. Most
' operations get three ways to call the same remote call: a blocking call through Invoke, a
' Begin/End pair using the IAsyncResult pattern, and an event-based Async overload whose reply
' comes back through a private handler that raises a matching Completed event. Every variant packs
' its arguments into an Object array in the order of the method's parameters. It reads the reply
' as an array whose slot 0 is the return value and slot 1 is the AuthenticationToken sent back by
' the service. The token is ByRef on the blocking and End methods, so the caller's variable is
' replaced after each call. The Begin and Async forms take it ByVal, so the refreshed token is
' reached only through End or the completion event arguments.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Partial Public Class WebServices3
    Inherits System.Web.Services.Protocols.SoapHttpClientProtocol

    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Shipping_ShippingMet" & _
        "hod_CustomPropertiesToXml", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
    Public Function Shipping_ShippingMethod_CustomPropertiesToXml(ByRef token As AuthenticationToken, ByVal instance As ShippingMethod) As String
        ' Invoke looks up this proxy method by the string name to read its SOAP attribute and
        ' parameter list, so the string must stay equal to the Function name and the array must
        ' follow the parameter order. A SOAP fault or transport failure is thrown here as an
        ' exception, and the lines after it do not run.
        Dim results() As Object = Me.Invoke("Shipping_ShippingMethod_CustomPropertiesToXml", New Object() {token, instance})
        ' Slot 1 holds the ByRef token as the service returned it; writing it back replaces the
        ' caller's variable, so the caller should use this returned token on its next call.
        token = CType(results(1), AuthenticationToken)
        ' Slot 0 is the return value; CType passes a Nothing result through unchanged, so callers
        ' should allow for a Nothing string.
        Return CType(results(0), String)
    End Function

    '''<remarks/>
    Public Function BeginShipping_ShippingMethod_CustomPropertiesToXml(ByVal token As AuthenticationToken, ByVal instance As ShippingMethod, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Starts the same remote call without blocking; the token goes out ByVal here, and the
        ' caller must later pass the returned IAsyncResult to
        ' EndShipping_ShippingMethod_CustomPropertiesToXml to get both the string and the
        ' refreshed token.
        Return Me.BeginInvoke("Shipping_ShippingMethod_CustomPropertiesToXml", New Object() {token, instance}, callback, asyncState)
    End Function

    '''<remarks/>
    Public Function EndShipping_ShippingMethod_CustomPropertiesToXml(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As String
        ' EndInvoke blocks until the call started by the matching Begin method finishes and
        ' rethrows any failure from it; the unpacking below then follows the blocking version
        ' exactly, with the result in slot 0 and the token in slot 1.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1), AuthenticationToken)
        Return CType(results(0), String)
    End Function

    '''<remarks/>
    Public Overloads Sub Shipping_ShippingMethod_CustomPropertiesToXmlAsync(ByVal token As AuthenticationToken, ByVal instance As ShippingMethod)
        ' Passes Nothing as userState, so completions started through this overload cannot be told
        ' apart by state in a Completed event handler.
        Me.Shipping_ShippingMethod_CustomPropertiesToXmlAsync(token, instance, Nothing)
    End Sub

    '''<remarks/>
    Public Overloads Sub Shipping_ShippingMethod_CustomPropertiesToXmlAsync(ByVal token As AuthenticationToken, ByVal instance As ShippingMethod, ByVal userState As Object)
        ' The delegate is built only on the first asynchronous call and kept in the field, so
        ' later calls on this proxy instance reuse the same instance instead of creating a new
        ' one.
        If (Me.Shipping_ShippingMethod_CustomPropertiesToXmlOperationCompleted Is Nothing) Then
            Me.Shipping_ShippingMethod_CustomPropertiesToXmlOperationCompleted = AddressOf Me.OnShipping_ShippingMethod_CustomPropertiesToXmlOperationCompleted
        End If
        ' InvokeAsync returns at once. When the reply arrives, the stored delegate receives an
        ' InvokeCompletedEventArgs, which
        ' OnShipping_ShippingMethod_CustomPropertiesToXmlOperationCompleted unpacks, and userState
        ' travels with the call untouched until it reappears in the event arguments.
        Me.InvokeAsync("Shipping_ShippingMethod_CustomPropertiesToXml", New Object() {token, instance}, Me.Shipping_ShippingMethod_CustomPropertiesToXmlOperationCompleted, userState)
    End Sub

    ''' <summary>
    ''' Takes arg as Object because it is the target of the completion delegate; the cast below
    ''' therefore relies on InvokeAsync handing over an InvokeCompletedEventArgs.
    ''' </summary>
    Private Sub OnShipping_ShippingMethod_CustomPropertiesToXmlOperationCompleted(ByVal arg As Object)
        ' Shipping_ShippingMethod_CustomPropertiesToXmlCompletedEvent is the hidden backing field
        ' Visual Basic creates for the event. It is Nothing when no handler is attached, and in
        ' that case the outcome, including any error, is dropped without notice.
        If (Not (Me.Shipping_ShippingMethod_CustomPropertiesToXmlCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Results carries the same two-slot array as the blocking call, while Error and
            ' Cancelled report failure or cancellation. The event fires in all three cases, so
            ' handlers must check Error and Cancelled before reading the result.
            RaiseEvent Shipping_ShippingMethod_CustomPropertiesToXmlCompleted(Me, New Shipping_ShippingMethod_CustomPropertiesToXmlCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub

    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Shipping_ShippingMet" & _
        "hod_CustomPropertiesFromXml", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
    Public Function Shipping_ShippingMethod_CustomPropertiesFromXml(ByRef token As AuthenticationToken, ByVal instance As ShippingMethod, ByVal data As String) As Boolean
        ' Three arguments go out in the order token, instance, data, and the string name must
        ' match this Function's name for Invoke to find the SOAP settings.
        Dim results() As Object = Me.Invoke("Shipping_ShippingMethod_CustomPropertiesFromXml", New Object() {token, instance, data})
        token = CType(results(1), AuthenticationToken)
        ' CType converts slot 0 to Boolean; a Nothing value there converts to False, so a False
        ' result cannot be told apart from an absent value.
        Return CType(results(0), Boolean)
    End Function

    '''<remarks/>
    Public Function BeginShipping_ShippingMethod_CustomPropertiesFromXml(ByVal token As AuthenticationToken, ByVal instance As ShippingMethod, ByVal data As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Starts the FromXml call in the background; the array here must list the same three
        ' values in the same order as the blocking call.
        Return Me.BeginInvoke("Shipping_ShippingMethod_CustomPropertiesFromXml", New Object() {token, instance, data}, callback, asyncState)
    End Function

    '''<remarks/>
    Public Function EndShipping_ShippingMethod_CustomPropertiesFromXml(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' Any exception from the remote FromXml call surfaces here rather than in the Begin
        ' method, followed by the same slot 0 result and slot 1 token unpacking.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1), AuthenticationToken)
        Return CType(results(0), Boolean)
    End Function

    '''<remarks/>
    Public Overloads Sub Shipping_ShippingMethod_CustomPropertiesFromXmlAsync(ByVal token As AuthenticationToken, ByVal instance As ShippingMethod, ByVal data As String)
        ' Forwards to the four-argument overload with no user state.
        Me.Shipping_ShippingMethod_CustomPropertiesFromXmlAsync(token, instance, data, Nothing)
    End Sub

    '''<remarks/>
    Public Overloads Sub Shipping_ShippingMethod_CustomPropertiesFromXmlAsync(ByVal token As AuthenticationToken, ByVal instance As ShippingMethod, ByVal data As String, ByVal userState As Object)
        ' Creates the FromXml completion delegate once, and every later FromXmlAsync call on this
        ' proxy instance shares it.
        If (Me.Shipping_ShippingMethod_CustomPropertiesFromXmlOperationCompleted Is Nothing) Then
            Me.Shipping_ShippingMethod_CustomPropertiesFromXmlOperationCompleted = AddressOf Me.OnShipping_ShippingMethod_CustomPropertiesFromXmlOperationCompleted
        End If
        ' The Object array given here must match the one used by the blocking call, because the
        ' same method description is used to serialize it.
        Me.InvokeAsync("Shipping_ShippingMethod_CustomPropertiesFromXml", New Object() {token, instance, data}, Me.Shipping_ShippingMethod_CustomPropertiesFromXmlOperationCompleted, userState)
    End Sub

    Private Sub OnShipping_ShippingMethod_CustomPropertiesFromXmlOperationCompleted(ByVal arg As Object)
        ' With no subscribers the FromXml outcome is discarded; attach a handler to
        ' Shipping_ShippingMethod_CustomPropertiesFromXmlCompleted before calling the Async
        ' overload in order to see it.
        If (Not (Me.Shipping_ShippingMethod_CustomPropertiesFromXmlCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Forwards Results, Error, Cancelled and UserState unchanged into the event arguments
            ' type for this operation.
            RaiseEvent Shipping_ShippingMethod_CustomPropertiesFromXmlCompleted(Me, New Shipping_ShippingMethod_CustomPropertiesFromXmlCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub

    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Shipping_ShippingPro" & _
        "vider_GetRates", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
    Public Function Shipping_ShippingProvider_GetRates(ByRef token As AuthenticationToken, ByVal providerId As String, ByVal o As Order, ByVal m As ShippingMethod) As ShippingRate()
        ' Sends providerId, o and m in that order after the token; the reply is deserialized into
        ' a ShippingRate array according to this Function's return type.
        Dim results() As Object = Me.Invoke("Shipping_ShippingProvider_GetRates", New Object() {token, providerId, o, m})
        token = CType(results(1), AuthenticationToken)
        ' CType on an array returns the same reference and passes Nothing through, so callers
        ' looping over the rates should allow for a Nothing array as well as an empty one.
        Return CType(results(0), ShippingRate())
    End Function

    '''<remarks/>
    Public Function BeginShipping_ShippingProvider_GetRates(ByVal token As AuthenticationToken, ByVal providerId As String, ByVal o As Order, ByVal m As ShippingMethod, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' The array passed here must list the same four values in the same order as the blocking
        ' GetRates call, since both go through the same method description.
        Return Me.BeginInvoke("Shipping_ShippingProvider_GetRates", New Object() {token, providerId, o, m}, callback, asyncState)
    End Function

    '''<remarks/>
    Public Function EndShipping_ShippingProvider_GetRates(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As ShippingRate()
        ' Blocks if the GetRates call is still running; the rate array and the token then come
        ' back in the same slots as in the blocking call.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1), AuthenticationToken)
        Return CType(results(0), ShippingRate())
    End Function

    '''<remarks/>
    Public Overloads Sub Shipping_ShippingProvider_GetRatesAsync(ByVal token As AuthenticationToken, ByVal providerId As String, ByVal o As Order, ByVal m As ShippingMethod)
        ' Forwards with userState set to Nothing.
        Me.Shipping_ShippingProvider_GetRatesAsync(token, providerId, o, m, Nothing)
    End Sub

    '''<remarks/>
    Public Overloads Sub Shipping_ShippingProvider_GetRatesAsync(ByVal token As AuthenticationToken, ByVal providerId As String, ByVal o As Order, ByVal m As ShippingMethod, ByVal userState As Object)
        ' Creates the GetRates completion delegate once per proxy instance.
        If (Me.Shipping_ShippingProvider_GetRatesOperationCompleted Is Nothing) Then
            Me.Shipping_ShippingProvider_GetRatesOperationCompleted = AddressOf Me.OnShipping_ShippingProvider_GetRatesOperationCompleted
        End If
        ' The reply reaches OnShipping_ShippingProvider_GetRatesOperationCompleted through the
        ' stored delegate; where a synchronization context exists, such as a Windows Forms UI
        ' thread, that callback runs on the context the call was started from.
        Me.InvokeAsync("Shipping_ShippingProvider_GetRates", New Object() {token, providerId, o, m}, Me.Shipping_ShippingProvider_GetRatesOperationCompleted, userState)
    End Sub

    Private Sub OnShipping_ShippingProvider_GetRatesOperationCompleted(ByVal arg As Object)
        ' Skips the event when nobody listens, which also discards any error from the rate
        ' request.
        If (Not (Me.Shipping_ShippingProvider_GetRatesCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The event arguments get the raw result array; slot 0 holds the ShippingRate array
            ' when no Error is set.
            RaiseEvent Shipping_ShippingProvider_GetRatesCompleted(Me, New Shipping_ShippingProvider_GetRatesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub

    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Shipping_ShippingPro" & _
        "vider_GetRates_ForGroup", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
    Public Function Shipping_ShippingProvider_GetRates_ForGroup(ByRef token As AuthenticationToken, ByVal providerId As String, ByVal g As ShippingGroup, ByVal m As ShippingMethod) As ShippingRate()
        ' Same request shape as GetRates, with one ShippingGroup g in place of the order o; only
        ' the operation name and the third argument differ.
        Dim results() As Object = Me.Invoke("Shipping_ShippingProvider_GetRates_ForGroup", New Object() {token, providerId, g, m})
        token = CType(results(1), AuthenticationToken)
        ' Returns the rate array from slot 0 after the token in slot 1 has been written back to
        ' the caller.
        Return CType(results(0), ShippingRate())
    End Function

    '''<remarks/>
    Public Function BeginShipping_ShippingProvider_GetRates_ForGroup(ByVal token As AuthenticationToken, ByVal providerId As String, ByVal g As ShippingGroup, ByVal m As ShippingMethod, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Background start of the single-group rate request, completed through
        ' EndShipping_ShippingProvider_GetRates_ForGroup.
        Return Me.BeginInvoke("Shipping_ShippingProvider_GetRates_ForGroup", New Object() {token, providerId, g, m}, callback, asyncState)
    End Function

    '''<remarks/>
    Public Function EndShipping_ShippingProvider_GetRates_ForGroup(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As ShippingRate()
        ' Rethrows any failure of the group rate request, then unpacks the token and the rates.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1), AuthenticationToken)
        Return CType(results(0), ShippingRate())
    End Function

    '''<remarks/>
    Public Overloads Sub Shipping_ShippingProvider_GetRates_ForGroupAsync(ByVal token As AuthenticationToken, ByVal providerId As String, ByVal g As ShippingGroup, ByVal m As ShippingMethod)
        ' Overload without user state.
        Me.Shipping_ShippingProvider_GetRates_ForGroupAsync(token, providerId, g, m, Nothing)
    End Sub

    '''<remarks/>
    Public Overloads Sub Shipping_ShippingProvider_GetRates_ForGroupAsync(ByVal token As AuthenticationToken, ByVal providerId As String, ByVal g As ShippingGroup, ByVal m As ShippingMethod, ByVal userState As Object)
        ' Creates the GetRates_ForGroup completion delegate only once.
        If (Me.Shipping_ShippingProvider_GetRates_ForGroupOperationCompleted Is Nothing) Then
            Me.Shipping_ShippingProvider_GetRates_ForGroupOperationCompleted = AddressOf Me.OnShipping_ShippingProvider_GetRates_ForGroupOperationCompleted
        End If
        ' Starts the group rate request; its outcome arrives in
        ' OnShipping_ShippingProvider_GetRates_ForGroupOperationCompleted.
        Me.InvokeAsync("Shipping_ShippingProvider_GetRates_ForGroup", New Object() {token, providerId, g, m}, Me.Shipping_ShippingProvider_GetRates_ForGroupOperationCompleted, userState)
    End Sub

    Private Sub OnShipping_ShippingProvider_GetRates_ForGroupOperationCompleted(ByVal arg As Object)
        ' The event is raised only when at least one handler is attached.
        If (Not (Me.Shipping_ShippingProvider_GetRates_ForGroupCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Shipping_ShippingProvider_GetRates_ForGroupCompleted(Me, New Shipping_ShippingProvider_GetRates_ForGroupCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub

    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Shipping_ShippingPro" & _
        "vider_GetRates_ForMultipleGroups", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
    Public Function Shipping_ShippingProvider_GetRates_ForMultipleGroups(ByRef token As AuthenticationToken, ByVal providerId As String, ByVal g() As ShippingGroup, ByVal m As ShippingMethod) As ShippingRate()
        ' Here g is a ShippingGroup array sent as one serialized argument, and a single flat
        ' ShippingRate array comes back, so the return type itself gives no split of rates by
        ' group.
        Dim results() As Object = Me.Invoke("Shipping_ShippingProvider_GetRates_ForMultipleGroups", New Object() {token, providerId, g, m})
        token = CType(results(1), AuthenticationToken)
        ' The token is refreshed from slot 1 before the rates in slot 0 are returned.
        Return CType(results(0), ShippingRate())
    End Function

    '''<remarks/>
    Public Function BeginShipping_ShippingProvider_GetRates_ForMultipleGroups(ByVal token As AuthenticationToken, ByVal providerId As String, ByVal g() As ShippingGroup, ByVal m As ShippingMethod, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Background start of the rate request for several groups, with the same argument order as
        ' the blocking call.
        Return Me.BeginInvoke("Shipping_ShippingProvider_GetRates_ForMultipleGroups", New Object() {token, providerId, g, m}, callback, asyncState)
    End Function

    '''<remarks/>
    Public Function EndShipping_ShippingProvider_GetRates_ForMultipleGroups(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As ShippingRate()
        ' Blocks until the request for several groups finishes and rethrows its failure, if any.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1), AuthenticationToken)
        Return CType(results(0), ShippingRate())
    End Function

    '''<remarks/>
    Public Overloads Sub Shipping_ShippingProvider_GetRates_ForMultipleGroupsAsync(ByVal token As AuthenticationToken, ByVal providerId As String, ByVal g() As ShippingGroup, ByVal m As ShippingMethod)
        ' Forwards with no user state.
        Me.Shipping_ShippingProvider_GetRates_ForMultipleGroupsAsync(token, providerId, g, m, Nothing)
    End Sub

    '''<remarks/>
    Public Overloads Sub Shipping_ShippingProvider_GetRates_ForMultipleGroupsAsync(ByVal token As AuthenticationToken, ByVal providerId As String, ByVal g() As ShippingGroup, ByVal m As ShippingMethod, ByVal userState As Object)
        ' Creates the completion delegate for requests covering several groups once per proxy
        ' instance.
        If (Me.Shipping_ShippingProvider_GetRates_ForMultipleGroupsOperationCompleted Is Nothing) Then
            Me.Shipping_ShippingProvider_GetRates_ForMultipleGroupsOperationCompleted = AddressOf Me.OnShipping_ShippingProvider_GetRates_ForMultipleGroupsOperationCompleted
        End If
        ' The outcome arrives in
        ' OnShipping_ShippingProvider_GetRates_ForMultipleGroupsOperationCompleted, which passes
        ' it on only if a handler is attached.
        Me.InvokeAsync("Shipping_ShippingProvider_GetRates_ForMultipleGroups", New Object() {token, providerId, g, m}, Me.Shipping_ShippingProvider_GetRates_ForMultipleGroupsOperationCompleted, userState)
    End Sub

    Private Sub OnShipping_ShippingProvider_GetRates_ForMultipleGroupsOperationCompleted(ByVal arg As Object)
        ' No handler means the rates and any error are discarded.
        If (Not (Me.Shipping_ShippingProvider_GetRates_ForMultipleGroupsCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Shipping_ShippingProvider_GetRates_ForMultipleGroupsCompleted(Me, New Shipping_ShippingProvider_GetRates_ForMultipleGroupsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub

    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Shipping_ShippingPro" & _
        "vider_GetTrackingUrl", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
    Public Function Shipping_ShippingProvider_GetTrackingUrl(ByRef token As AuthenticationToken, ByVal providerId As String, ByVal trackingCode As String, ByVal shippingMethodId As String) As String
        ' Sends three strings after the token; the tracking link is produced by the remote side
        ' and comes back as a String in slot 0.
        Dim results() As Object = Me.Invoke("Shipping_ShippingProvider_GetTrackingUrl", New Object() {token, providerId, trackingCode, shippingMethodId})
        token = CType(results(1), AuthenticationToken)
        ' A Nothing reply stays Nothing after CType, so check the returned string before using it
        ' as a link.
        Return CType(results(0), String)
    End Function

    '''<remarks/>
    Public Function BeginShipping_ShippingProvider_GetTrackingUrl(ByVal token As AuthenticationToken, ByVal providerId As String, ByVal trackingCode As String, ByVal shippingMethodId As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Background start of the tracking-link request; finish it with
        ' EndShipping_ShippingProvider_GetTrackingUrl to read the link and the token.
        Return Me.BeginInvoke("Shipping_ShippingProvider_GetTrackingUrl", New Object() {token, providerId, trackingCode, shippingMethodId}, callback, asyncState)
    End Function

    '''<remarks/>
    Public Function EndShipping_ShippingProvider_GetTrackingUrl(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As String
        ' Rethrows any failure of the tracking-link call before unpacking the link and the token.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1), AuthenticationToken)
        Return CType(results(0), String)
    End Function

    '''<remarks/>
    Public Overloads Sub Shipping_ShippingProvider_GetTrackingUrlAsync(ByVal token As AuthenticationToken, ByVal providerId As String, ByVal trackingCode As String, ByVal shippingMethodId As String)
        ' Forwards with userState set to Nothing.
        Me.Shipping_ShippingProvider_GetTrackingUrlAsync(token, providerId, trackingCode, shippingMethodId, Nothing)
    End Sub

    '''<remarks/>
    Public Overloads Sub Shipping_ShippingProvider_GetTrackingUrlAsync(ByVal token As AuthenticationToken, ByVal providerId As String, ByVal trackingCode As String, ByVal shippingMethodId As String, ByVal userState As Object)
        ' Creates the tracking-link completion delegate once per proxy instance.
        If (Me.Shipping_ShippingProvider_GetTrackingUrlOperationCompleted Is Nothing) Then
            Me.Shipping_ShippingProvider_GetTrackingUrlOperationCompleted = AddressOf Me.OnShipping_ShippingProvider_GetTrackingUrlOperationCompleted
        End If
        ' The four strings and the token are sent in the same order as the blocking call.
        Me.InvokeAsync("Shipping_ShippingProvider_GetTrackingUrl", New Object() {token, providerId, trackingCode, shippingMethodId}, Me.Shipping_ShippingProvider_GetTrackingUrlOperationCompleted, userState)
    End Sub

    Private Sub OnShipping_ShippingProvider_GetTrackingUrlOperationCompleted(ByVal arg As Object)
        ' The tracking-link outcome is dropped when no handler is attached.
        If (Not (Me.Shipping_ShippingProvider_GetTrackingUrlCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Shipping_ShippingProvider_GetTrackingUrlCompleted(Me, New Shipping_ShippingProvider_GetTrackingUrlCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub

    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Shipping_ShippingPro" & _
        "vider_ListServiceCodes", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
    Public Function Shipping_ShippingProvider_ListServiceCodes(ByRef token As AuthenticationToken, ByVal providerId As String) As ListItem()
        ' Only the token and providerId are sent; the service codes come back as ListItem
        ' elements.
        Dim results() As Object = Me.Invoke("Shipping_ShippingProvider_ListServiceCodes", New Object() {token, providerId})
        token = CType(results(1), AuthenticationToken)
        ' Like the other array results, a Nothing array passes through CType unchanged.
        Return CType(results(0), ListItem())
    End Function

    '''<remarks/>
    Public Function BeginShipping_ShippingProvider_ListServiceCodes(ByVal token As AuthenticationToken, ByVal providerId As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Background start of the service-code listing.
        Return Me.BeginInvoke("Shipping_ShippingProvider_ListServiceCodes", New Object() {token, providerId}, callback, asyncState)
    End Function

    '''<remarks/>
    Public Function EndShipping_ShippingProvider_ListServiceCodes(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As ListItem()
        ' Blocks until the listing finishes, then unpacks slot 0 for the list and slot 1 for the
        ' token.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1), AuthenticationToken)
        Return CType(results(0), ListItem())
    End Function

    '''<remarks/>
    Public Overloads Sub Shipping_ShippingProvider_ListServiceCodesAsync(ByVal token As AuthenticationToken, ByVal providerId As String)
        ' Forwards with no user state.
        Me.Shipping_ShippingProvider_ListServiceCodesAsync(token, providerId, Nothing)
    End Sub

    '''<remarks/>
    Public Overloads Sub Shipping_ShippingProvider_ListServiceCodesAsync(ByVal token As AuthenticationToken, ByVal providerId As String, ByVal userState As Object)
        ' Creates the service-code completion delegate only once.
        If (Me.Shipping_ShippingProvider_ListServiceCodesOperationCompleted Is Nothing) Then
            Me.Shipping_ShippingProvider_ListServiceCodesOperationCompleted = AddressOf Me.OnShipping_ShippingProvider_ListServiceCodesOperationCompleted
        End If
        ' The listing outcome arrives in
        ' OnShipping_ShippingProvider_ListServiceCodesOperationCompleted.
        Me.InvokeAsync("Shipping_ShippingProvider_ListServiceCodes", New Object() {token, providerId}, Me.Shipping_ShippingProvider_ListServiceCodesOperationCompleted, userState)
    End Sub

    Private Sub OnShipping_ShippingProvider_ListServiceCodesOperationCompleted(ByVal arg As Object)
        ' Raises the Completed event only when a handler exists; otherwise the list and any error
        ' are discarded.
        If (Not (Me.Shipping_ShippingProvider_ListServiceCodesCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Shipping_ShippingProvider_ListServiceCodesCompleted(Me, New Shipping_ShippingProvider_ListServiceCodesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub

    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Shipping_ShippingPro" & _
        "vider_OptimizeGroups", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
    Public Function Shipping_ShippingProvider_OptimizeGroups(ByRef token As AuthenticationToken, ByVal provider As ShippingProvider, ByVal packages() As ShippingGroup, ByVal maxWeight As Decimal) As ShippingGroup()
        ' Sends the provider object, the packages array and maxWeight as a Decimal, and receives a
        ' ShippingGroup array built from the reply. The caller's packages array is not replaced,
        ' so callers must use the returned array to see the new grouping.
        Dim results() As Object = Me.Invoke("Shipping_ShippingProvider_OptimizeGroups", New Object() {token, provider, packages, maxWeight})
        token = CType(results(1), AuthenticationToken)
        ' The token has already been written back by this point, so the caller's token is
        ' refreshed even if the returned groups are ignored.
        Return CType(results(0), ShippingGroup())
    End Function

End Class
