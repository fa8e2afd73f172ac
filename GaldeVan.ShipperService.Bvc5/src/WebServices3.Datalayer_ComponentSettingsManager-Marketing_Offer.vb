' Exposes remote settings and offer operations of a SOAP web service as client calls on the
' WebServices3 proxy, mostly in three forms: a blocking call through Invoke, a Begin/End pair over
' BeginInvoke and EndInvoke, and an event-based Async form over InvokeAsync. Each form sends an
' AuthenticationToken first, and the blocking and End forms read a token back from the second slot
' of the response array into the caller's ByRef variable. Async forms lazily cache one completion
' delegate per operation, and a private handler turns the library's InvokeCompletedEventArgs into
' that operation's typed Completed event. The name string given to Invoke must match the
' attributed method, because the library takes the SOAP action and message shape from it.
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
    ''' Runs when an InvokeAsync call for GetIntegerSetting_WithDefault finishes; the library passes
    ''' its result as a plain Object, which is an InvokeCompletedEventArgs and is re-wrapped here
    ''' into this operation's own event args.
    ''' </summary>
    Private Sub OnDatalayer_ComponentSettingsManager_GetIntegerSetting_WithDefaultOperationCompleted(ByVal arg As Object)
        ' The Visual Basic event backing field is Nothing while no handler is subscribed, so this
        ' test skips the cast and the new event args object for calls nobody listens to.
        If (Not (Me.Datalayer_ComponentSettingsManager_GetIntegerSetting_WithDefaultCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Results, Error, Cancelled and UserState pass through unchanged, so a failed or
            ' cancelled call still raises the event and a subscriber must check Error and
            ' Cancelled before reading any result.
            RaiseEvent Datalayer_ComponentSettingsManager_GetIntegerSetting_WithDefaultCompleted(Me, New Datalayer_ComponentSettingsManager_GetIntegerSetting_WithDefaultCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Datalayer_Compon"& _ 
        "entSettingsManager_SaveDecimalSetting", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Datalayer_ComponentSettingsManager_SaveDecimalSetting(ByRef token As AuthenticationToken, ByVal instance As ComponentSettingsManager, ByVal settingName As String, ByVal value As Decimal, ByVal developerId As String, ByVal ComponentType As String, ByVal ComponentSubType As String) As Boolean
        ' Invoke blocks until the reply arrives and throws on a SOAP fault or transport error, so
        ' on failure neither line below runs and the caller's token stays as it was. The array
        ' order must match the parameter order of this attributed method, since the values are
        ' serialized positionally.
        Dim results() As Object = Me.Invoke("Datalayer_ComponentSettingsManager_SaveDecimalSetting", New Object() {token, instance, settingName, value, developerId, ComponentType, ComponentSubType})
        ' The response carries the ByRef token after the return value; assigning it here is the
        ' only way the caller's variable picks up the token the server sent back.
        token = CType(results(1),AuthenticationToken)
        ' Slot zero always holds the method's return value, ahead of any ByRef parameters; here
        ' that is the Boolean reply of the save.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginDatalayer_ComponentSettingsManager_SaveDecimalSetting(ByVal token As AuthenticationToken, ByVal instance As ComponentSettingsManager, ByVal settingName As String, ByVal value As Decimal, ByVal developerId As String, ByVal ComponentType As String, ByVal ComponentSubType As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Starts the same request without blocking. The token is passed by value because a
        ' returned token can only come back later through
        ' EndDatalayer_ComponentSettingsManager_SaveDecimalSetting, which must receive the
        ' IAsyncResult returned here.
        Return Me.BeginInvoke("Datalayer_ComponentSettingsManager_SaveDecimalSetting", New Object() {token, instance, settingName, value, developerId, ComponentType, ComponentSubType}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndDatalayer_ComponentSettingsManager_SaveDecimalSetting(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' EndInvoke waits if the request has not finished yet and rethrows any error it raised, so
        ' the slots below are read only after a successful reply.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        ' Same layout as the blocking form: token in slot one, return value in slot zero.
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Datalayer_ComponentSettingsManager_SaveDecimalSettingAsync(ByVal token As AuthenticationToken, ByVal instance As ComponentSettingsManager, ByVal settingName As String, ByVal value As Decimal, ByVal developerId As String, ByVal ComponentType As String, ByVal ComponentSubType As String)
        ' Forwards with a Nothing user state, so a subscriber to the completed event cannot tell
        ' this call apart from other pending calls of the same operation by UserState.
        Me.Datalayer_ComponentSettingsManager_SaveDecimalSettingAsync(token, instance, settingName, value, developerId, ComponentType, ComponentSubType, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Datalayer_ComponentSettingsManager_SaveDecimalSettingAsync(ByVal token As AuthenticationToken, ByVal instance As ComponentSettingsManager, ByVal settingName As String, ByVal value As Decimal, ByVal developerId As String, ByVal ComponentType As String, ByVal ComponentSubType As String, ByVal userState As Object)
        ' The completion delegate is created on first use and kept on the proxy instance, so every
        ' later call of this operation reuses it and funnels into the same private handler.
        If (Me.Datalayer_ComponentSettingsManager_SaveDecimalSettingOperationCompleted Is Nothing) Then
            ' AddressOf builds the delegate that InvokeAsync will call with an
            ' InvokeCompletedEventArgs when the reply, an error or a cancellation arrives.
            Me.Datalayer_ComponentSettingsManager_SaveDecimalSettingOperationCompleted = AddressOf Me.OnDatalayer_ComponentSettingsManager_SaveDecimalSettingOperationCompleted
        End If
        ' InvokeAsync returns at once; the library runs the cached delegate when the call ends,
        ' through an AsyncOperation created for this call, so the handler runs on the
        ' synchronization context current at this point. userState travels along and comes back in
        ' the event args.
        Me.InvokeAsync("Datalayer_ComponentSettingsManager_SaveDecimalSetting", New Object() {token, instance, settingName, value, developerId, ComponentType, ComponentSubType}, Me.Datalayer_ComponentSettingsManager_SaveDecimalSettingOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Completion handler for the asynchronous decimal save; only InvokeAsync calls it, through the
    ''' delegate cached in the Async overload above.
    ''' </summary>
    Private Sub OnDatalayer_ComponentSettingsManager_SaveDecimalSettingOperationCompleted(ByVal arg As Object)
        ' Raising no event when nothing is subscribed avoids building event args that would be
        ' discarded.
        If (Not (Me.Datalayer_ComponentSettingsManager_SaveDecimalSettingCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The whole results array is handed over, so the returned token in slot one reaches
            ' the subscriber together with the Boolean reply.
            RaiseEvent Datalayer_ComponentSettingsManager_SaveDecimalSettingCompleted(Me, New Datalayer_ComponentSettingsManager_SaveDecimalSettingCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Datalayer_Compon"& _ 
        "entSettingsManager_GetDecimalSetting", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Datalayer_ComponentSettingsManager_GetDecimalSetting(ByRef token As AuthenticationToken, ByVal instance As ComponentSettingsManager, ByVal settingName As String) As Decimal
        ' Sends only the token, the component settings manager instance and the setting name; the
        ' reply decides the value, and a fault from the service surfaces here as an exception.
        Dim results() As Object = Me.Invoke("Datalayer_ComponentSettingsManager_GetDecimalSetting", New Object() {token, instance, settingName})
        ' The token is updated before the return value is cast, so even if that cast were to
        ' throw, the caller would already hold the returned token.
        token = CType(results(1),AuthenticationToken)
        ' CType unboxes the Decimal that the XML serializer produced from the response.
        Return CType(results(0),Decimal)
    End Function
    
    '''<remarks/>
    Public Function BeginDatalayer_ComponentSettingsManager_GetDecimalSetting(ByVal token As AuthenticationToken, ByVal instance As ComponentSettingsManager, ByVal settingName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Asynchronous start of GetDecimalSetting; pair it with
        ' EndDatalayer_ComponentSettingsManager_GetDecimalSetting using the IAsyncResult returned
        ' here.
        Return Me.BeginInvoke("Datalayer_ComponentSettingsManager_GetDecimalSetting", New Object() {token, instance, settingName}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndDatalayer_ComponentSettingsManager_GetDecimalSetting(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Decimal
        ' Rethrows any error of the request and blocks until it completes if it is still running.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        ' The value is read from slot zero, after the token has already been written back.
        Return CType(results(0),Decimal)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Datalayer_ComponentSettingsManager_GetDecimalSettingAsync(ByVal token As AuthenticationToken, ByVal instance As ComponentSettingsManager, ByVal settingName As String)
        ' Same request with a Nothing user state, which the completed event then reports as its
        ' UserState.
        Me.Datalayer_ComponentSettingsManager_GetDecimalSettingAsync(token, instance, settingName, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Datalayer_ComponentSettingsManager_GetDecimalSettingAsync(ByVal token As AuthenticationToken, ByVal instance As ComponentSettingsManager, ByVal settingName As String, ByVal userState As Object)
        ' Lazy creation of the shared completion delegate for GetDecimalSetting, kept on the
        ' instance across calls.
        If (Me.Datalayer_ComponentSettingsManager_GetDecimalSettingOperationCompleted Is Nothing) Then
            Me.Datalayer_ComponentSettingsManager_GetDecimalSettingOperationCompleted = AddressOf Me.OnDatalayer_ComponentSettingsManager_GetDecimalSettingOperationCompleted
        End If
        ' The argument array here mirrors the one in the blocking form; changing one without the
        ' other would send different messages for the same operation.
        Me.InvokeAsync("Datalayer_ComponentSettingsManager_GetDecimalSetting", New Object() {token, instance, settingName}, Me.Datalayer_ComponentSettingsManager_GetDecimalSettingOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Handler reached only through InvokeAsync for GetDecimalSetting; the arg parameter is typed
    ''' Object because the delegate it is called through takes an Object.
    ''' </summary>
    Private Sub OnDatalayer_ComponentSettingsManager_GetDecimalSettingOperationCompleted(ByVal arg As Object)
        If (Not (Me.Datalayer_ComponentSettingsManager_GetDecimalSettingCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Subscribers read the Decimal, the returned token, any Error and the Cancelled flag
            ' from the typed event args built here.
            RaiseEvent Datalayer_ComponentSettingsManager_GetDecimalSettingCompleted(Me, New Datalayer_ComponentSettingsManager_GetDecimalSettingCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Datalayer_Compon"& _ 
        "entSettingsManager_GetDecimalSetting_WithDefault", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Datalayer_ComponentSettingsManager_GetDecimalSetting_WithDefault(ByRef token As AuthenticationToken, ByVal instance As ComponentSettingsManager, ByVal settingName As String, ByVal defaultValue As Decimal) As Decimal
        ' defaultValue is sent to the service together with the setting name; the proxy does no
        ' fallback of its own, so whichever value the reply holds is what the caller gets.
        Dim results() As Object = Me.Invoke("Datalayer_ComponentSettingsManager_GetDecimalSetting_WithDefault", New Object() {token, instance, settingName, defaultValue})
        token = CType(results(1),AuthenticationToken)
        ' Slot zero holds the service's answer, which may be the sent default or a stored value;
        ' the client cannot tell which.
        Return CType(results(0),Decimal)
    End Function
    
    '''<remarks/>
    Public Function BeginDatalayer_ComponentSettingsManager_GetDecimalSetting_WithDefault(ByVal token As AuthenticationToken, ByVal instance As ComponentSettingsManager, ByVal settingName As String, ByVal defaultValue As Decimal, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Begin form carries defaultValue as the fourth array element, in the same position the
        ' blocking form uses.
        Return Me.BeginInvoke("Datalayer_ComponentSettingsManager_GetDecimalSetting_WithDefault", New Object() {token, instance, settingName, defaultValue}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndDatalayer_ComponentSettingsManager_GetDecimalSetting_WithDefault(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Decimal
        ' Waits for the outstanding call if needed and rethrows any error from the request.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        ' Result is the service's Decimal answer, cast from slot zero just as in the blocking
        ' form.
        Return CType(results(0),Decimal)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Datalayer_ComponentSettingsManager_GetDecimalSetting_WithDefaultAsync(ByVal token As AuthenticationToken, ByVal instance As ComponentSettingsManager, ByVal settingName As String, ByVal defaultValue As Decimal)
        ' Forwards all four values and adds Nothing as the user state.
        Me.Datalayer_ComponentSettingsManager_GetDecimalSetting_WithDefaultAsync(token, instance, settingName, defaultValue, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Datalayer_ComponentSettingsManager_GetDecimalSetting_WithDefaultAsync(ByVal token As AuthenticationToken, ByVal instance As ComponentSettingsManager, ByVal settingName As String, ByVal defaultValue As Decimal, ByVal userState As Object)
        ' Delegate created once per proxy instance; concurrent calls of this operation share it
        ' and are told apart only by userState.
        If (Me.Datalayer_ComponentSettingsManager_GetDecimalSetting_WithDefaultOperationCompleted Is Nothing) Then
            Me.Datalayer_ComponentSettingsManager_GetDecimalSetting_WithDefaultOperationCompleted = AddressOf Me.OnDatalayer_ComponentSettingsManager_GetDecimalSetting_WithDefaultOperationCompleted
        End If
        ' The completion is delivered later to the cached handler, never returned from this Sub.
        Me.InvokeAsync("Datalayer_ComponentSettingsManager_GetDecimalSetting_WithDefault", New Object() {token, instance, settingName, defaultValue}, Me.Datalayer_ComponentSettingsManager_GetDecimalSetting_WithDefaultOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Turns the library's completion for GetDecimalSetting_WithDefault into its typed Completed
    ''' event.
    ''' </summary>
    Private Sub OnDatalayer_ComponentSettingsManager_GetDecimalSetting_WithDefaultOperationCompleted(ByVal arg As Object)
        If (Not (Me.Datalayer_ComponentSettingsManager_GetDecimalSetting_WithDefaultCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Errors are not thrown here; they reach subscribers only through the Error value of
            ' the event args.
            RaiseEvent Datalayer_ComponentSettingsManager_GetDecimalSetting_WithDefaultCompleted(Me, New Datalayer_ComponentSettingsManager_GetDecimalSetting_WithDefaultCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Marketing_Offer_Fin"& _ 
        "dByCouponCode", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Marketing_Offer_FindByCouponCode(ByRef token As AuthenticationToken, ByVal code As String) As Offer
        ' The coupon code is sent exactly as given; the client does no trimming or case change, so
        ' matching rules are whatever the service applies.
        Dim results() As Object = Me.Invoke("Marketing_Offer_FindByCouponCode", New Object() {token, code})
        ' Token write-back happens on every successful reply, whether or not an offer was found.
        token = CType(results(1),AuthenticationToken)
        ' If the reply carries no offer, slot zero is Nothing and CType of Nothing to a class
        ' yields Nothing, so callers should test the result before using it.
        Return CType(results(0),Offer)
    End Function
    
    '''<remarks/>
    Public Function BeginMarketing_Offer_FindByCouponCode(ByVal token As AuthenticationToken, ByVal code As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Starts the coupon lookup; the returned token is only available later from
        ' EndMarketing_Offer_FindByCouponCode.
        Return Me.BeginInvoke("Marketing_Offer_FindByCouponCode", New Object() {token, code}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndMarketing_Offer_FindByCouponCode(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Offer
        ' Rethrows any fault of the lookup before either slot is read.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        ' May return Nothing in the same way as the blocking form.
        Return CType(results(0),Offer)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Marketing_Offer_FindByCouponCodeAsync(ByVal token As AuthenticationToken, ByVal code As String)
        ' Forwards the code with a Nothing user state.
        Me.Marketing_Offer_FindByCouponCodeAsync(token, code, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Marketing_Offer_FindByCouponCodeAsync(ByVal token As AuthenticationToken, ByVal code As String, ByVal userState As Object)
        ' First Async call of this operation on the instance creates and stores the completion
        ' delegate; later calls reuse it.
        If (Me.Marketing_Offer_FindByCouponCodeOperationCompleted Is Nothing) Then
            Me.Marketing_Offer_FindByCouponCodeOperationCompleted = AddressOf Me.OnMarketing_Offer_FindByCouponCodeOperationCompleted
        End If
        ' Token and code go as a two-element array in the same order as the blocking call.
        Me.InvokeAsync("Marketing_Offer_FindByCouponCode", New Object() {token, code}, Me.Marketing_Offer_FindByCouponCodeOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Completion handler for the asynchronous coupon lookup.
    ''' </summary>
    Private Sub OnMarketing_Offer_FindByCouponCodeOperationCompleted(ByVal arg As Object)
        If (Not (Me.Marketing_Offer_FindByCouponCodeCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The Offer and the returned token reach subscribers inside the results array passed
            ' here.
            RaiseEvent Marketing_Offer_FindByCouponCodeCompleted(Me, New Marketing_Offer_FindByCouponCodeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Marketing_Offer_Get"& _ 
        "OfferTypes", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Marketing_Offer_GetOfferTypes(ByRef token As AuthenticationToken) As String()
        ' Takes only the token; the argument array still has to be built because Invoke always
        ' takes an array of parameters.
        Dim results() As Object = Me.Invoke("Marketing_Offer_GetOfferTypes", New Object() {token})
        token = CType(results(1),AuthenticationToken)
        ' The reply is cast to a String array; no copy or filtering happens on the client side.
        Return CType(results(0),String())
    End Function
    
    '''<remarks/>
    Public Function BeginMarketing_Offer_GetOfferTypes(ByVal token As AuthenticationToken, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Begin form with the token as the only argument.
        Return Me.BeginInvoke("Marketing_Offer_GetOfferTypes", New Object() {token}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndMarketing_Offer_GetOfferTypes(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As String()
        ' Waits for and finishes the GetOfferTypes call, rethrowing any error.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        ' Same slot layout: strings in slot zero, token in slot one.
        Return CType(results(0),String())
    End Function
    
    '''<remarks/>
    Public Overloads Sub Marketing_Offer_GetOfferTypesAsync(ByVal token As AuthenticationToken)
        ' Forwards with Nothing as the user state.
        Me.Marketing_Offer_GetOfferTypesAsync(token, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Marketing_Offer_GetOfferTypesAsync(ByVal token As AuthenticationToken, ByVal userState As Object)
        ' Lazy, per-instance creation of the GetOfferTypes completion delegate.
        If (Me.Marketing_Offer_GetOfferTypesOperationCompleted Is Nothing) Then
            Me.Marketing_Offer_GetOfferTypesOperationCompleted = AddressOf Me.OnMarketing_Offer_GetOfferTypesOperationCompleted
        End If
        ' Starts the call without blocking; the result arrives only through the GetOfferTypes
        ' Completed event.
        Me.InvokeAsync("Marketing_Offer_GetOfferTypes", New Object() {token}, Me.Marketing_Offer_GetOfferTypesOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Wraps the library's completion for GetOfferTypes into its typed event args.
    ''' </summary>
    Private Sub OnMarketing_Offer_GetOfferTypesOperationCompleted(ByVal arg As Object)
        If (Not (Me.Marketing_Offer_GetOfferTypesCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Error and Cancelled are copied as they are, so subscribers see faults here instead
            ' of as exceptions.
            RaiseEvent Marketing_Offer_GetOfferTypesCompleted(Me, New Marketing_Offer_GetOfferTypesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Marketing_Offer_Get"& _ 
        "AllOffers", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Marketing_Offer_GetAllOffers(ByRef token As AuthenticationToken) As Offer()
        ' Fetches every offer the service returns for this token in one blocking call; no paging
        ' happens on the client side.
        Dim results() As Object = Me.Invoke("Marketing_Offer_GetAllOffers", New Object() {token})
        token = CType(results(1),AuthenticationToken)
        ' Slot zero is cast to an Offer array exactly as deserialized from the reply.
        Return CType(results(0),Offer())
    End Function
    
    '''<remarks/>
    Public Function BeginMarketing_Offer_GetAllOffers(ByVal token As AuthenticationToken, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Begin form of GetAllOffers, with the token as the only argument.
        Return Me.BeginInvoke("Marketing_Offer_GetAllOffers", New Object() {token}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndMarketing_Offer_GetAllOffers(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Offer()
        ' EndInvoke blocks until the list arrives and rethrows any fault.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        ' Same cast as the blocking form, after the token has been written back.
        Return CType(results(0),Offer())
    End Function
    
    '''<remarks/>
    Public Overloads Sub Marketing_Offer_GetAllOffersAsync(ByVal token As AuthenticationToken)
        ' Forwards with a Nothing user state.
        Me.Marketing_Offer_GetAllOffersAsync(token, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Marketing_Offer_GetAllOffersAsync(ByVal token As AuthenticationToken, ByVal userState As Object)
        ' Creates the completion delegate on the first Async call and keeps it for later calls.
        If (Me.Marketing_Offer_GetAllOffersOperationCompleted Is Nothing) Then
            Me.Marketing_Offer_GetAllOffersOperationCompleted = AddressOf Me.OnMarketing_Offer_GetAllOffersOperationCompleted
        End If
        ' The offer list arrives later through the GetAllOffers Completed event, never as a return
        ' value.
        Me.InvokeAsync("Marketing_Offer_GetAllOffers", New Object() {token}, Me.Marketing_Offer_GetAllOffersOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Completion handler for the asynchronous GetAllOffers call.
    ''' </summary>
    Private Sub OnMarketing_Offer_GetAllOffersOperationCompleted(ByVal arg As Object)
        If (Not (Me.Marketing_Offer_GetAllOffersCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Passes the results array so subscribers get both the Offer array and the returned
            ' token.
            RaiseEvent Marketing_Offer_GetAllOffersCompleted(Me, New Marketing_Offer_GetAllOffersCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Marketing_Offer_Fin"& _ 
        "dByBvin", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Marketing_Offer_FindByBvin(ByRef token As AuthenticationToken, ByVal bvin As String) As Offer
        ' The bvin string is sent as given; no format check is made before the request goes out.
        Dim results() As Object = Me.Invoke("Marketing_Offer_FindByBvin", New Object() {token, bvin})
        token = CType(results(1),AuthenticationToken)
        ' If the reply holds no offer, this returns Nothing, as in the coupon lookup.
        Return CType(results(0),Offer)
    End Function
    
    '''<remarks/>
    Public Function BeginMarketing_Offer_FindByBvin(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Starts the FindByBvin lookup; pair it with EndMarketing_Offer_FindByBvin to get the
        ' offer and the token.
        Return Me.BeginInvoke("Marketing_Offer_FindByBvin", New Object() {token, bvin}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndMarketing_Offer_FindByBvin(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Offer
        ' Finishes the lookup, waiting if needed and rethrowing any error.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        ' Offer from slot zero, or Nothing when the reply carries none.
        Return CType(results(0),Offer)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Marketing_Offer_FindByBvinAsync(ByVal token As AuthenticationToken, ByVal bvin As String)
        ' Forwards the bvin with a Nothing user state.
        Me.Marketing_Offer_FindByBvinAsync(token, bvin, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Marketing_Offer_FindByBvinAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal userState As Object)
        ' Per-instance lazy creation of the FindByBvin completion delegate.
        If (Me.Marketing_Offer_FindByBvinOperationCompleted Is Nothing) Then
            Me.Marketing_Offer_FindByBvinOperationCompleted = AddressOf Me.OnMarketing_Offer_FindByBvinOperationCompleted
        End If
        ' Token and bvin are sent in the same order as the blocking form, and completion goes to
        ' the cached handler.
        Me.InvokeAsync("Marketing_Offer_FindByBvin", New Object() {token, bvin}, Me.Marketing_Offer_FindByBvinOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Turns the library's completion for FindByBvin into its typed event.
    ''' </summary>
    Private Sub OnMarketing_Offer_FindByBvinOperationCompleted(ByVal arg As Object)
        If (Not (Me.Marketing_Offer_FindByBvinCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Subscribers receive the Offer and the returned token through the results array
            ' passed here.
            RaiseEvent Marketing_Offer_FindByBvinCompleted(Me, New Marketing_Offer_FindByBvinCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Marketing_Offer_Del"& _ 
        "ete", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Marketing_Offer_Delete(ByRef token As AuthenticationToken, ByVal bvin As String) As Boolean
        ' Sends the token and the bvin of the offer to delete and blocks for the reply.
        Dim results() As Object = Me.Invoke("Marketing_Offer_Delete", New Object() {token, bvin})
        ' The returned token is written back before the result, as in every blocking form.
        token = CType(results(1),AuthenticationToken)
        ' The Boolean reply is the service's own result for the delete; a fault is thrown by
        ' Invoke instead of being returned as False.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginMarketing_Offer_Delete(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Starts the delete without blocking; the token goes by value, and the returned token
        ' comes only from the matching End call, given the IAsyncResult returned here.
        Return Me.BeginInvoke("Marketing_Offer_Delete", New Object() {token, bvin}, callback, asyncState)
    End Function
    
End Class
