' Wraps remote SOAP operations for shipping rates and tax records in client methods built on
' SoapHttpClientProtocol. Each operation comes in three call styles that share one operation name
' string: a blocking call through Invoke, a Begin/End pair through BeginInvoke and EndInvoke, and
' event-based Async overloads through InvokeAsync whose result comes back through a private
' completion handler that raises a matching Completed event. Every call sends an
' AuthenticationToken first and reads the token the server returns from the second slot of the
' results array. Option Strict Off lets the CType casts from Object compile without explicit
' checks.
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
    Public Overloads Sub Shipping_ShippingProvider_FindRequiresStateAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal shippingMethodId As String, ByVal userState As Object)
        ' The completion delegate is built on first use and then kept in its field, so later calls
        ' on this instance reuse the same delegate instead of creating a new one.
        If (Me.Shipping_ShippingProvider_FindRequiresStateOperationCompleted Is Nothing) Then
            Me.Shipping_ShippingProvider_FindRequiresStateOperationCompleted = AddressOf Me.OnShipping_ShippingProvider_FindRequiresStateOperationCompleted
        End If
        ' The values go to the server in this order, with the token first. They must line up with
        ' the parameters of the operation named here. userState is passed through unchanged to the
        ' completion event, so a caller with several calls running can tell their results apart.
        Me.InvokeAsync("Shipping_ShippingProvider_FindRequiresState", New Object() {token, bvin, shippingMethodId}, Me.Shipping_ShippingProvider_FindRequiresStateOperationCompleted, userState)
    End Sub
    
    Private Sub OnShipping_ShippingProvider_FindRequiresStateOperationCompleted(ByVal arg As Object)
        ' The base class passes an InvokeCompletedEventArgs here. When nothing is subscribed to
        ' the event, the outcome is dropped silently, including any Error.
        If (Not (Me.Shipping_ShippingProvider_FindRequiresStateCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Results, Error, Cancelled and UserState are copied into the operation-specific event
            ' args. A handler should check Error and Cancelled before it relies on the result.
            RaiseEvent Shipping_ShippingProvider_FindRequiresStateCompleted(Me, New Shipping_ShippingProvider_FindRequiresStateCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Shipping_ShippingRate" & _ 
        "_GetCopy", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Shipping_ShippingRate_GetCopy(ByRef token As AuthenticationToken, ByVal instance As ShippingRate) As ShippingRate
        ' Invoke blocks until the reply arrives. On failure it throws instead of returning, for
        ' example a SoapException on a server fault. The base class finds the SOAP action and
        ' namespaces by looking up the method whose name matches this string, so the string must
        ' stay equal to this method's name.
        Dim results() As Object = Me.Invoke("Shipping_ShippingRate_GetCopy", New Object() {token, instance})
        ' The reply array holds the return value at index 0, followed by the ByRef parameters in
        ' declaration order. Index 1 is therefore the token the server sent back, and it
        ' overwrites the caller's variable through ByRef.
        token = CType(results(1),AuthenticationToken)
        ' Casting to a reference type lets an empty return slot pass through as Nothing, so
        ' callers must be ready for a Nothing rate.
        Return CType(results(0),ShippingRate)
    End Function
    
    '''<remarks/>
    Public Function BeginShipping_ShippingRate_GetCopy(ByVal token As AuthenticationToken, ByVal instance As ShippingRate, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' The token goes by value here because BeginInvoke returns before any reply exists. The
        ' refreshed token only comes back from the matching End call.
        Return Me.BeginInvoke("Shipping_ShippingRate_GetCopy", New Object() {token, instance}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndShipping_ShippingRate_GetCopy(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As ShippingRate
        ' EndInvoke waits if the call is still running and rethrows any failure from it. Pass it
        ' only the IAsyncResult returned by the matching Begin call.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        ' The slot layout matches the blocking call: index 1 is the returned token, written back
        ' through the ByRef parameter.
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),ShippingRate)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Shipping_ShippingRate_GetCopyAsync(ByVal token As AuthenticationToken, ByVal instance As ShippingRate)
        ' With Nothing as userState, the completion event gives no way to tell concurrent GetCopy
        ' calls apart. Use the three-argument overload with a distinct state for each call.
        Me.Shipping_ShippingRate_GetCopyAsync(token, instance, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Shipping_ShippingRate_GetCopyAsync(ByVal token As AuthenticationToken, ByVal instance As ShippingRate, ByVal userState As Object)
        If (Me.Shipping_ShippingRate_GetCopyOperationCompleted Is Nothing) Then
            Me.Shipping_ShippingRate_GetCopyOperationCompleted = AddressOf Me.OnShipping_ShippingRate_GetCopyOperationCompleted
        End If
        ' InvokeAsync returns at once. This Sub has no ByRef token, so the
        ' Shipping_ShippingRate_GetCopyCompleted event is the only place the copied rate and the
        ' refreshed token appear.
        Me.InvokeAsync("Shipping_ShippingRate_GetCopy", New Object() {token, instance}, Me.Shipping_ShippingRate_GetCopyOperationCompleted, userState)
    End Sub
    
    Private Sub OnShipping_ShippingRate_GetCopyOperationCompleted(ByVal arg As Object)
        ' Testing the hidden event field for Nothing is how VB checks for subscribers. It skips
        ' the cast and the event-args allocation when no one is listening.
        If (Not (Me.Shipping_ShippingRate_GetCopyCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The results array passed on has the same layout as in the blocking call: the copy at
            ' index 0 and the token at index 1.
            RaiseEvent Shipping_ShippingRate_GetCopyCompleted(Me, New Shipping_ShippingRate_GetCopyCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Taxes_Tax_FindByBvin"& _ 
        "", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Taxes_Tax_FindByBvin(ByRef token As AuthenticationToken, ByVal bvin As String) As Tax
        ' The bvin string is forwarded exactly as given. The proxy does no validation of its own,
        ' so any check of the value happens on the server.
        Dim results() As Object = Me.Invoke("Taxes_Tax_FindByBvin", New Object() {token, bvin})
        token = CType(results(1),AuthenticationToken)
        ' If the reply carries no Tax, results(0) is Nothing and the cast passes Nothing through.
        ' A record that is not found therefore shows up as Nothing, not as an exception.
        Return CType(results(0),Tax)
    End Function
    
    '''<remarks/>
    Public Function BeginTaxes_Tax_FindByBvin(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' asyncState is stored on the returned IAsyncResult and handed to callback once the reply
        ' is in. The callback should then call EndTaxes_Tax_FindByBvin to collect the Tax and the
        ' token.
        Return Me.BeginInvoke("Taxes_Tax_FindByBvin", New Object() {token, bvin}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndTaxes_Tax_FindByBvin(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Tax
        ' Calling End before the call completes blocks the calling thread until the reply arrives.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Tax)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Taxes_Tax_FindByBvinAsync(ByVal token As AuthenticationToken, ByVal bvin As String)
        ' Forwards with Nothing as userState; the overload below does the actual work.
        Me.Taxes_Tax_FindByBvinAsync(token, bvin, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Taxes_Tax_FindByBvinAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal userState As Object)
        ' One delegate field serves every FindByBvin call on this instance, so all of them
        ' complete through the same handler and the same event.
        If (Me.Taxes_Tax_FindByBvinOperationCompleted Is Nothing) Then
            Me.Taxes_Tax_FindByBvinOperationCompleted = AddressOf Me.OnTaxes_Tax_FindByBvinOperationCompleted
        End If
        ' Like Invoke, InvokeAsync uses this name to find the Taxes_Tax_FindByBvin method's SOAP
        ' attributes. Renaming that method without changing this string breaks the asynchronous
        ' path.
        Me.InvokeAsync("Taxes_Tax_FindByBvin", New Object() {token, bvin}, Me.Taxes_Tax_FindByBvinOperationCompleted, userState)
    End Sub
    
    Private Sub OnTaxes_Tax_FindByBvinOperationCompleted(ByVal arg As Object)
        ' Without subscribers, a failed lookup goes unnoticed because its Error is discarded here.
        If (Not (Me.Taxes_Tax_FindByBvinCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Taxes_Tax_FindByBvinCompleted(Me, New Taxes_Tax_FindByBvinCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Taxes_Tax_Insert", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Taxes_Tax_Insert(ByRef token As AuthenticationToken, ByVal t As Tax) As Boolean
        ' The whole Tax object t is serialized into the request. Transport errors and SOAP faults
        ' do not come back as False; Invoke raises them as exceptions.
        Dim results() As Object = Me.Invoke("Taxes_Tax_Insert", New Object() {token, t})
        token = CType(results(1),AuthenticationToken)
        ' With Option Strict Off, CType of Nothing to Boolean gives False. An empty return slot
        ' therefore reads as False rather than throwing.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginTaxes_Tax_Insert(ByVal token As AuthenticationToken, ByVal t As Tax, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Taxes_Tax_Insert", New Object() {token, t}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndTaxes_Tax_Insert(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' An empty return slot becomes False here just as in the blocking call. A failed insert
        ' rethrows its exception here instead of returning.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Taxes_Tax_InsertAsync(ByVal token As AuthenticationToken, ByVal t As Tax)
        ' Forwards with Nothing as userState, so Insert results cannot be matched to specific
        ' calls by state.
        Me.Taxes_Tax_InsertAsync(token, t, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Taxes_Tax_InsertAsync(ByVal token As AuthenticationToken, ByVal t As Tax, ByVal userState As Object)
        If (Me.Taxes_Tax_InsertOperationCompleted Is Nothing) Then
            Me.Taxes_Tax_InsertOperationCompleted = AddressOf Me.OnTaxes_Tax_InsertOperationCompleted
        End If
        ' The insert result arrives through Taxes_Tax_InsertCompleted. A failed call carries an
        ' exception instead of a Boolean, so a handler should check Error first.
        Me.InvokeAsync("Taxes_Tax_Insert", New Object() {token, t}, Me.Taxes_Tax_InsertOperationCompleted, userState)
    End Sub
    
    Private Sub OnTaxes_Tax_InsertOperationCompleted(ByVal arg As Object)
        ' The subscriber check comes before the cast, so the arg is only unpacked when someone
        ' will receive it.
        If (Not (Me.Taxes_Tax_InsertCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Taxes_Tax_InsertCompleted(Me, New Taxes_Tax_InsertCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Taxes_Tax_Update", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Taxes_Tax_Update(ByRef token As AuthenticationToken, ByVal t As Tax) As Boolean
        ' Update has the same shape as Insert: the full Tax goes up, and one Boolean plus the
        ' token come back.
        Dim results() As Object = Me.Invoke("Taxes_Tax_Update", New Object() {token, t})
        token = CType(results(1),AuthenticationToken)
        ' The same conversion rule as Insert applies: an empty return slot becomes False.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginTaxes_Tax_Update(ByVal token As AuthenticationToken, ByVal t As Tax, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Only the token and the Tax are sent. The Boolean result and the refreshed token come
        ' from EndTaxes_Tax_Update.
        Return Me.BeginInvoke("Taxes_Tax_Update", New Object() {token, t}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndTaxes_Tax_Update(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' Rethrows any fault from the update before the slots below are read.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Taxes_Tax_UpdateAsync(ByVal token As AuthenticationToken, ByVal t As Tax)
        ' Forwards with Nothing as userState.
        Me.Taxes_Tax_UpdateAsync(token, t, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Taxes_Tax_UpdateAsync(ByVal token As AuthenticationToken, ByVal t As Tax, ByVal userState As Object)
        If (Me.Taxes_Tax_UpdateOperationCompleted Is Nothing) Then
            Me.Taxes_Tax_UpdateOperationCompleted = AddressOf Me.OnTaxes_Tax_UpdateOperationCompleted
        End If
        ' Update uses its own delegate and event, separate from Insert, even though the two have
        ' the same signature.
        Me.InvokeAsync("Taxes_Tax_Update", New Object() {token, t}, Me.Taxes_Tax_UpdateOperationCompleted, userState)
    End Sub
    
    Private Sub OnTaxes_Tax_UpdateOperationCompleted(ByVal arg As Object)
        ' The handler only fires the Update event, so Insert and Update handlers never see each
        ' other's results.
        If (Not (Me.Taxes_Tax_UpdateCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Taxes_Tax_UpdateCompleted(Me, New Taxes_Tax_UpdateCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Taxes_Tax_Delete", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Taxes_Tax_Delete(ByRef token As AuthenticationToken, ByVal bvin As String) As Boolean
        ' Delete identifies the record by its bvin string alone, unlike Insert and Update, which
        ' send a whole Tax.
        Dim results() As Object = Me.Invoke("Taxes_Tax_Delete", New Object() {token, bvin})
        token = CType(results(1),AuthenticationToken)
        ' An empty return slot becomes False, the same value a server-side refusal would give, so
        ' the two cannot be told apart here.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginTaxes_Tax_Delete(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' The request carries only the token and the bvin.
        Return Me.BeginInvoke("Taxes_Tax_Delete", New Object() {token, bvin}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndTaxes_Tax_Delete(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        ' Uses the same conversion rule as the blocking Delete.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Taxes_Tax_DeleteAsync(ByVal token As AuthenticationToken, ByVal bvin As String)
        ' Forwards with Nothing as userState.
        Me.Taxes_Tax_DeleteAsync(token, bvin, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Taxes_Tax_DeleteAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal userState As Object)
        If (Me.Taxes_Tax_DeleteOperationCompleted Is Nothing) Then
            Me.Taxes_Tax_DeleteOperationCompleted = AddressOf Me.OnTaxes_Tax_DeleteOperationCompleted
        End If
        ' The result of the delete reaches callers only through Taxes_Tax_DeleteCompleted.
        Me.InvokeAsync("Taxes_Tax_Delete", New Object() {token, bvin}, Me.Taxes_Tax_DeleteOperationCompleted, userState)
    End Sub
    
    Private Sub OnTaxes_Tax_DeleteOperationCompleted(ByVal arg As Object)
        ' Runs once for each completed Delete call, whether it succeeded, failed or was cancelled.
        If (Not (Me.Taxes_Tax_DeleteCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Taxes_Tax_DeleteCompleted(Me, New Taxes_Tax_DeleteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Taxes_Tax_FindAll", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Taxes_Tax_FindAll(ByRef token As AuthenticationToken) As Tax()
        ' FindAll sends only the token, so the request array has a single element. The reply still
        ' keeps the returned token at index 1.
        Dim results() As Object = Me.Invoke("Taxes_Tax_FindAll", New Object() {token})
        token = CType(results(1),AuthenticationToken)
        ' The cast to Tax() passes Nothing through when the reply holds no array. Callers should
        ' test for Nothing as well as zero length before looping.
        Return CType(results(0),Tax())
    End Function
    
    '''<remarks/>
    Public Function BeginTaxes_Tax_FindAll(ByVal token As AuthenticationToken, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' The request carries only the token; callback and asyncState are handled by the base
        ' class.
        Return Me.BeginInvoke("Taxes_Tax_FindAll", New Object() {token}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndTaxes_Tax_FindAll(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Tax()
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        ' The result may be Nothing, just as in the blocking FindAll.
        Return CType(results(0),Tax())
    End Function
    
    '''<remarks/>
    Public Overloads Sub Taxes_Tax_FindAllAsync(ByVal token As AuthenticationToken)
        ' Forwards with Nothing as userState.
        Me.Taxes_Tax_FindAllAsync(token, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Taxes_Tax_FindAllAsync(ByVal token As AuthenticationToken, ByVal userState As Object)
        If (Me.Taxes_Tax_FindAllOperationCompleted Is Nothing) Then
            Me.Taxes_Tax_FindAllOperationCompleted = AddressOf Me.OnTaxes_Tax_FindAllOperationCompleted
        End If
        ' The request array holds just the token, matching the blocking call's parameter list.
        Me.InvokeAsync("Taxes_Tax_FindAll", New Object() {token}, Me.Taxes_Tax_FindAllOperationCompleted, userState)
    End Sub
    
    Private Sub OnTaxes_Tax_FindAllOperationCompleted(ByVal arg As Object)
        ' Unpacks the results and raises Taxes_Tax_FindAllCompleted only when a handler is
        ' attached.
        If (Not (Me.Taxes_Tax_FindAllCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Taxes_Tax_FindAllCompleted(Me, New Taxes_Tax_FindAllCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Taxes_Tax_FindByCriter"& _ 
        "ia", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Taxes_Tax_FindByCriteria(ByRef token As AuthenticationToken, ByVal criteria As TaxSearchCriteria) As Tax()
        ' The criteria object is serialized into the request as given. Filtering happens on the
        ' server, and the proxy only forwards the criteria.
        Dim results() As Object = Me.Invoke("Taxes_Tax_FindByCriteria", New Object() {token, criteria})
        token = CType(results(1),AuthenticationToken)
        ' An empty match may come back either as Nothing or as a zero-length array, so callers
        ' should handle both.
        Return CType(results(0),Tax())
    End Function
    
    '''<remarks/>
    Public Function BeginTaxes_Tax_FindByCriteria(ByVal token As AuthenticationToken, ByVal criteria As TaxSearchCriteria, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Slot order is token, then criteria, the same as in the blocking call.
        Return Me.BeginInvoke("Taxes_Tax_FindByCriteria", New Object() {token, criteria}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndTaxes_Tax_FindByCriteria(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Tax()
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        ' The matching End call for BeginTaxes_Tax_FindByCriteria; it writes back the token and
        ' returns the matches.
        Return CType(results(0),Tax())
    End Function
    
    '''<remarks/>
    Public Overloads Sub Taxes_Tax_FindByCriteriaAsync(ByVal token As AuthenticationToken, ByVal criteria As TaxSearchCriteria)
        ' Forwards with Nothing as userState.
        Me.Taxes_Tax_FindByCriteriaAsync(token, criteria, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Taxes_Tax_FindByCriteriaAsync(ByVal token As AuthenticationToken, ByVal criteria As TaxSearchCriteria, ByVal userState As Object)
        If (Me.Taxes_Tax_FindByCriteriaOperationCompleted Is Nothing) Then
            Me.Taxes_Tax_FindByCriteriaOperationCompleted = AddressOf Me.OnTaxes_Tax_FindByCriteriaOperationCompleted
        End If
        ' The criteria object is captured in the array now and serialized when the request is
        ' sent.
        Me.InvokeAsync("Taxes_Tax_FindByCriteria", New Object() {token, criteria}, Me.Taxes_Tax_FindByCriteriaOperationCompleted, userState)
    End Sub
    
    Private Sub OnTaxes_Tax_FindByCriteriaOperationCompleted(ByVal arg As Object)
        ' Without subscribers, the search results are discarded.
        If (Not (Me.Taxes_Tax_FindByCriteriaCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Taxes_Tax_FindByCriteriaCompleted(Me, New Taxes_Tax_FindByCriteriaCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Taxes_Tax_ApplyTax",  _
        RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3",  _
        ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3",  _
        Use:=System.Web.Services.Description.SoapBindingUse.Literal,  _
        ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Taxes_Tax_ApplyTax(ByRef token As AuthenticationToken, ByVal instance As Tax, ByVal item As LineItem, ByVal deliveryAddress As Address) As Boolean
        ' ApplyTax is the only operation here with four inputs. Their order in the array (token,
        ' instance, item, deliveryAddress) must match this method's parameters, because the base
        ' class maps array slots to parameters by position.
        Dim results() As Object = Me.Invoke("Taxes_Tax_ApplyTax", New Object() {token, instance, item, deliveryAddress})
        token = CType(results(1),AuthenticationToken)
        ' Only the token is read back from the reply. item and deliveryAddress are ByVal, so any
        ' change the server makes to them does not reach the caller's objects through this proxy.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginTaxes_Tax_ApplyTax(ByVal token As AuthenticationToken, ByVal instance As Tax, ByVal item As LineItem, ByVal deliveryAddress As Address, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' The four input values are sent in the same order as in the blocking call.
        Return Me.BeginInvoke("Taxes_Tax_ApplyTax", New Object() {token, instance, item, deliveryAddress}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndTaxes_Tax_ApplyTax(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        ' As in the blocking call, an empty return slot becomes False, and the caller's item is
        ' not updated.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Taxes_Tax_ApplyTaxAsync(ByVal token As AuthenticationToken, ByVal instance As Tax, ByVal item As LineItem, ByVal deliveryAddress As Address)
        ' Forwards with Nothing as userState.
        Me.Taxes_Tax_ApplyTaxAsync(token, instance, item, deliveryAddress, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Taxes_Tax_ApplyTaxAsync(ByVal token As AuthenticationToken, ByVal instance As Tax, ByVal item As LineItem, ByVal deliveryAddress As Address, ByVal userState As Object)
        ' The ApplyTax delegate is created once and reused for later calls on this instance.
        If (Me.Taxes_Tax_ApplyTaxOperationCompleted Is Nothing) Then
            Me.Taxes_Tax_ApplyTaxOperationCompleted = AddressOf Me.OnTaxes_Tax_ApplyTaxOperationCompleted
        End If
        ' Sends the same four-value array as the blocking call and returns at once. The result and
        ' token arrive through Taxes_Tax_ApplyTaxCompleted.
        Me.InvokeAsync("Taxes_Tax_ApplyTax", New Object() {token, instance, item, deliveryAddress}, Me.Taxes_Tax_ApplyTaxOperationCompleted, userState)
    End Sub
    
    Private Sub OnTaxes_Tax_ApplyTaxOperationCompleted(ByVal arg As Object)
        ' Skips raising the event when nothing is subscribed, which also hides any error from the
        ' call.
        If (Not (Me.Taxes_Tax_ApplyTaxCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The event args carry the raw results array, so the Boolean result sits at index 0
            ' and the token at index 1.
            RaiseEvent Taxes_Tax_ApplyTaxCompleted(Me, New Taxes_Tax_ApplyTaxCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
End Class
