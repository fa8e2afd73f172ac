' Client-side calls to a remote SOAP service that looks up, inserts, updates, deletes and lists
' product properties, and inserts and reorders property choices. Each operation comes in three
' forms: a blocking call, a Begin/End pair built on IAsyncResult, and an event-based Async call
' whose completion handler raises a Completed event. Every form packs its arguments into an object
' array in parameter order and hands it to the SoapHttpClientProtocol base class, which serializes
' the request and returns a response array. In that array the return value sits at index 0 and the
' service's copy of the authentication token at index 1. State kept per instance is one lazily
' created completion delegate per operation plus the event backing fields, and each Begin call
' must be paired with its End call using the returned IAsyncResult.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization


<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1378"),  _
 System.Web.Services.WebServiceBindingAttribute(Name:="WebServices3Soap", [Namespace]:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3"),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(BusinessEntityBase9)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(BusinessEntityBase11)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(BusinessEntityBase12)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(BusinessEntityBase13)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(XmlWriter)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(BusinessEntityBase14)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(BusinessEntityBase15)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(BusinessEntityBase16)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(BusinessEntityBase10)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(BusinessEntityBase18)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(BusinessEntityBase19)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(BusinessEntityBase20)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(BusinessEntityBase21)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(BusinessEntityBase22)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(BusinessEntityBase23)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(EventArgs)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(BusinessEntityBase24)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(MarshalByRefObject)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(BusinessEntityBase25)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(BusinessEntityBase26)),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(BusinessEntityBase17)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(BusinessEntityBase)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(BusinessEntityBase1)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(BusinessEntityBase2)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(BusinessEntityBase3)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(BusinessEntityBase4)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(BusinessEntityBase5)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(BusinessEntityBase6)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(BusinessEntityBase7)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(MemberInfo)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(BusinessEntityBase8))>  _
Partial Public Class WebServices3
    Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
    
    ''' <summary>
    ''' Runs when an asynchronous FindByProductType call ends; arg is the InvokeCompletedEventArgs
    ''' that the base class passes to the callback given to InvokeAsync, so the cast matches.
    ''' </summary>
    Private Sub OnCatalog_ProductProperty_FindByProductTypeOperationCompleted(ByVal arg As Object)
        ' The event's hidden backing field is Nothing while no handler is attached; testing it
        ' first avoids building event args that nobody would receive.
        If (Not (Me.Catalog_ProductProperty_FindByProductTypeCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Results, Error, Cancelled and UserState are passed on unchanged; a failed call
            ' reports its exception through Error instead of throwing here, so subscribers must
            ' check Error before reading results.
            RaiseEvent Catalog_ProductProperty_FindByProductTypeCompleted(Me, New Catalog_ProductProperty_FindByProductTypeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_ProductProperty_F"& _ 
        "indByBvin", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_ProductProperty_FindByBvin(ByRef token As AuthenticationToken, ByVal bvin As String) As ProductProperty
        ' Invoke finds the client method with this exact name to read its SOAP attributes, so the
        ' string must match the method name; the Begin and Async forms reuse the same name and
        ' therefore the same attributes.
        Dim results() As Object = Me.Invoke("Catalog_ProductProperty_FindByBvin", New Object() {token, bvin})
        ' After the return value, the response array holds the ByRef parameters in declaration
        ' order, so index 1 is the token the service sent back; assigning it to the ByRef argument
        ' gives the caller the updated token.
        token = CType(results(1),AuthenticationToken)
        ' A response without a property element casts to Nothing, so callers must test the result
        ' for Nothing before using it.
        Return CType(results(0),ProductProperty)
    End Function
    
    '''<remarks/>
    Public Function BeginCatalog_ProductProperty_FindByBvin(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Only starts the request and returns at once; token is ByVal because the returned token
        ' is read by the matching End call, which needs this IAsyncResult.
        Return Me.BeginInvoke("Catalog_ProductProperty_FindByBvin", New Object() {token, bvin}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndCatalog_ProductProperty_FindByBvin(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As ProductProperty
        ' EndInvoke blocks until the request started by the Begin call finishes and rethrows any
        ' SOAP fault or transport error that occurred.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        ' Same layout as the blocking call: a response of {prop, tok2} sets token to tok2 and
        ' returns prop.
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),ProductProperty)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Catalog_ProductProperty_FindByBvinAsync(ByVal token As AuthenticationToken, ByVal bvin As String)
        ' Passes Nothing as user state, so the completion event cannot tell overlapping calls of
        ' this operation apart by UserState.
        Me.Catalog_ProductProperty_FindByBvinAsync(token, bvin, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Catalog_ProductProperty_FindByBvinAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal userState As Object)
        ' The completion delegate is created on first use and then reused by every later call of
        ' this operation on the same proxy.
        If (Me.Catalog_ProductProperty_FindByBvinOperationCompleted Is Nothing) Then
            Me.Catalog_ProductProperty_FindByBvinOperationCompleted = AddressOf Me.OnCatalog_ProductProperty_FindByBvinOperationCompleted
        End If
        ' Returns immediately; because token is ByVal, the refreshed token is never written back
        ' to the caller and is found only at index 1 of the completion event's Results.
        Me.InvokeAsync("Catalog_ProductProperty_FindByBvin", New Object() {token, bvin}, Me.Catalog_ProductProperty_FindByBvinOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Bridges the base class's completion callback to the public FindByBvin Completed event for
    ''' subscribers.
    ''' </summary>
    Private Sub OnCatalog_ProductProperty_FindByBvinOperationCompleted(ByVal arg As Object)
        If (Not (Me.Catalog_ProductProperty_FindByBvinCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Builds the operation-specific event args from the raw results so handlers get a
            ' typed wrapper for this operation.
            RaiseEvent Catalog_ProductProperty_FindByBvinCompleted(Me, New Catalog_ProductProperty_FindByBvinCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_ProductProperty_I"& _ 
        "nsert", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_ProductProperty_Insert(ByRef token As AuthenticationToken, ByVal pp As ProductProperty) As Boolean
        ' pp is serialized into the wrapped request element after the token, matching the order of
        ' the method's parameters.
        Dim results() As Object = Me.Invoke("Catalog_ProductProperty_Insert", New Object() {token, pp})
        ' The token update happens before the Boolean cast, so the caller's token is already
        ' refreshed even if the cast then fails.
        token = CType(results(1),AuthenticationToken)
        ' The service's Boolean reply is the only success signal; a False result is returned, not
        ' thrown.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginCatalog_ProductProperty_Insert(ByVal token As AuthenticationToken, ByVal pp As ProductProperty, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Starts an Insert without blocking; the returned IAsyncResult must later be passed to
        ' EndCatalog_ProductProperty_Insert to collect the Boolean and token.
        Return Me.BeginInvoke("Catalog_ProductProperty_Insert", New Object() {token, pp}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndCatalog_ProductProperty_Insert(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' Blocks until the begun Insert completes; calling it twice with the same IAsyncResult is
        ' not supported by the base class pattern.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        ' Index 1 holds the token echoed by the service, copied to the ByRef argument exactly as
        ' in the blocking call.
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Catalog_ProductProperty_InsertAsync(ByVal token As AuthenticationToken, ByVal pp As ProductProperty)
        ' Convenience overload with no user state; completion handlers will see UserState as
        ' Nothing.
        Me.Catalog_ProductProperty_InsertAsync(token, pp, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Catalog_ProductProperty_InsertAsync(ByVal token As AuthenticationToken, ByVal pp As ProductProperty, ByVal userState As Object)
        ' Lazy creation keeps one delegate per instance instead of allocating a new one for each
        ' Insert call.
        If (Me.Catalog_ProductProperty_InsertOperationCompleted Is Nothing) Then
            Me.Catalog_ProductProperty_InsertOperationCompleted = AddressOf Me.OnCatalog_ProductProperty_InsertOperationCompleted
        End If
        ' The user state is handed through to the completion event, letting a handler match a
        ' result to the call that caused it.
        Me.InvokeAsync("Catalog_ProductProperty_Insert", New Object() {token, pp}, Me.Catalog_ProductProperty_InsertOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Raised from the base class's completion path; the handler only forwards data and does no
    ''' unpacking of its own.
    ''' </summary>
    Private Sub OnCatalog_ProductProperty_InsertOperationCompleted(ByVal arg As Object)
        If (Not (Me.Catalog_ProductProperty_InsertCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The Boolean outcome and the returned token stay inside invokeArgs.Results, at index
            ' 0 and 1, for the event args type to expose.
            RaiseEvent Catalog_ProductProperty_InsertCompleted(Me, New Catalog_ProductProperty_InsertCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_ProductProperty_U"& _ 
        "pdate", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_ProductProperty_Update(ByRef token As AuthenticationToken, ByVal pp As ProductProperty) As Boolean
        ' Same request shape as Insert, {token, pp}, sent under the Update operation name and its
        ' own SOAP action.
        Dim results() As Object = Me.Invoke("Catalog_ProductProperty_Update", New Object() {token, pp})
        ' For example a response {True, tok2} leaves token = tok2 and the method returns True.
        token = CType(results(1),AuthenticationToken)
        ' A False reply from the service reaches the caller as False; nothing here turns it into
        ' an exception.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginCatalog_ProductProperty_Update(ByVal token As AuthenticationToken, ByVal pp As ProductProperty, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Non-blocking Update start; the callback, if given, receives the IAsyncResult and should
        ' call the End method to complete the call.
        Return Me.BeginInvoke("Catalog_ProductProperty_Update", New Object() {token, pp}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndCatalog_ProductProperty_Update(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' Blocks for the Update response and surfaces any fault as an exception from this call.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        ' Index 0 is the service's Boolean outcome.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Catalog_ProductProperty_UpdateAsync(ByVal token As AuthenticationToken, ByVal pp As ProductProperty)
        ' Delegates to the three-argument overload with Nothing as user state.
        Me.Catalog_ProductProperty_UpdateAsync(token, pp, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Catalog_ProductProperty_UpdateAsync(ByVal token As AuthenticationToken, ByVal pp As ProductProperty, ByVal userState As Object)
        ' Shared completion delegate for all Update calls on this proxy instance, set only on
        ' first use.
        If (Me.Catalog_ProductProperty_UpdateOperationCompleted Is Nothing) Then
            Me.Catalog_ProductProperty_UpdateOperationCompleted = AddressOf Me.OnCatalog_ProductProperty_UpdateOperationCompleted
        End If
        ' Fire-and-forget from the caller's view; the outcome arrives only through the
        ' UpdateCompleted event.
        Me.InvokeAsync("Catalog_ProductProperty_Update", New Object() {token, pp}, Me.Catalog_ProductProperty_UpdateOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Skips all work when no handler is subscribed, so an unobserved failed Update goes unnoticed.
    ''' </summary>
    Private Sub OnCatalog_ProductProperty_UpdateOperationCompleted(ByVal arg As Object)
        If (Not (Me.Catalog_ProductProperty_UpdateCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Error, Cancelled and UserState are forwarded as-is alongside the raw results.
            RaiseEvent Catalog_ProductProperty_UpdateCompleted(Me, New Catalog_ProductProperty_UpdateCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_ProductProperty_D"& _ 
        "elete", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_ProductProperty_Delete(ByRef token As AuthenticationToken, ByVal bvin As String) As Boolean
        ' Delete identifies the property by bvin string alone rather than by sending a
        ' ProductProperty object.
        Dim results() As Object = Me.Invoke("Catalog_ProductProperty_Delete", New Object() {token, bvin})
        ' The service's token is copied back before the result is read, matching the other
        ' blocking calls.
        token = CType(results(1),AuthenticationToken)
        ' The service's Boolean outcome is returned unchanged.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginCatalog_ProductProperty_Delete(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Starts a Delete; the result and updated token come from
        ' EndCatalog_ProductProperty_Delete with this IAsyncResult.
        Return Me.BeginInvoke("Catalog_ProductProperty_Delete", New Object() {token, bvin}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndCatalog_ProductProperty_Delete(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' Waits for the Delete started by the Begin call and rethrows any fault it hit.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        ' Same index-0 Boolean as the blocking Delete.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Catalog_ProductProperty_DeleteAsync(ByVal token As AuthenticationToken, ByVal bvin As String)
        ' No user state is attached, so UserState in DeleteCompleted is Nothing.
        Me.Catalog_ProductProperty_DeleteAsync(token, bvin, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Catalog_ProductProperty_DeleteAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal userState As Object)
        ' First Delete on this instance creates the delegate; later ones reuse it.
        If (Me.Catalog_ProductProperty_DeleteOperationCompleted Is Nothing) Then
            Me.Catalog_ProductProperty_DeleteOperationCompleted = AddressOf Me.OnCatalog_ProductProperty_DeleteOperationCompleted
        End If
        ' Sends {token, bvin} in the background; completion is routed to
        ' OnCatalog_ProductProperty_DeleteOperationCompleted.
        Me.InvokeAsync("Catalog_ProductProperty_Delete", New Object() {token, bvin}, Me.Catalog_ProductProperty_DeleteOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Converts the base class's callback argument into the DeleteCompleted event.
    ''' </summary>
    Private Sub OnCatalog_ProductProperty_DeleteOperationCompleted(ByVal arg As Object)
        If (Not (Me.Catalog_ProductProperty_DeleteCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Forwards the raw results; handlers find the Boolean at index 0 and the token at
            ' index 1 through the event args.
            RaiseEvent Catalog_ProductProperty_DeleteCompleted(Me, New Catalog_ProductProperty_DeleteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_ProductProperty_F"& _ 
        "indAll", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_ProductProperty_FindAll(ByRef token As AuthenticationToken) As ProductProperty()
        ' The request carries only the token; the operation takes no filter.
        Dim results() As Object = Me.Invoke("Catalog_ProductProperty_FindAll", New Object() {token})
        ' Even a list request returns a refreshed token at index 1, copied to the caller.
        token = CType(results(1),AuthenticationToken)
        ' The response array at index 0 is cast to an array; a response with no array element
        ' casts to Nothing, so callers should handle Nothing as well as an empty array.
        Return CType(results(0),ProductProperty())
    End Function
    
    '''<remarks/>
    Public Function BeginCatalog_ProductProperty_FindAll(ByVal token As AuthenticationToken, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Starts FindAll; pair it with EndCatalog_ProductProperty_FindAll to get the array.
        Return Me.BeginInvoke("Catalog_ProductProperty_FindAll", New Object() {token}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndCatalog_ProductProperty_FindAll(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As ProductProperty()
        ' Blocks until the FindAll response is received and deserialized.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        ' Same cast as the blocking call, so Nothing is possible here too.
        Return CType(results(0),ProductProperty())
    End Function
    
    '''<remarks/>
    Public Overloads Sub Catalog_ProductProperty_FindAllAsync(ByVal token As AuthenticationToken)
        ' Single-argument form; passes Nothing as user state.
        Me.Catalog_ProductProperty_FindAllAsync(token, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Catalog_ProductProperty_FindAllAsync(ByVal token As AuthenticationToken, ByVal userState As Object)
        ' One delegate per instance serves every FindAll call.
        If (Me.Catalog_ProductProperty_FindAllOperationCompleted Is Nothing) Then
            Me.Catalog_ProductProperty_FindAllOperationCompleted = AddressOf Me.OnCatalog_ProductProperty_FindAllOperationCompleted
        End If
        ' The parameter array has one element, so the completion Results array carries the list at
        ' index 0 and the token at index 1.
        Me.InvokeAsync("Catalog_ProductProperty_FindAll", New Object() {token}, Me.Catalog_ProductProperty_FindAllOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Raises FindAllCompleted only if a handler is attached.
    ''' </summary>
    Private Sub OnCatalog_ProductProperty_FindAllOperationCompleted(ByVal arg As Object)
        If (Not (Me.Catalog_ProductProperty_FindAllCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The event args wrap the untyped results; the array cast happens inside that type,
            ' not here.
            RaiseEvent Catalog_ProductProperty_FindAllCompleted(Me, New Catalog_ProductProperty_FindAllCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_ProductPropertyCho"& _ 
        "ice_MoveUp", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_ProductPropertyChoice_MoveUp(ByRef token As AuthenticationToken, ByVal propertyID As String, ByVal choiceID As String) As Boolean
        ' Both IDs are sent as strings after the token, in the order propertyID then choiceID,
        ' which the wrapped request layout depends on.
        Dim results() As Object = Me.Invoke("Catalog_ProductPropertyChoice_MoveUp", New Object() {token, propertyID, choiceID})
        ' Token at index 1 follows the return value, as for every other operation in this class.
        token = CType(results(1),AuthenticationToken)
        ' The Boolean reports the service's outcome of the move; the local copy of any choice list
        ' is not touched.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginCatalog_ProductPropertyChoice_MoveUp(ByVal token As AuthenticationToken, ByVal propertyID As String, ByVal choiceID As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Starts MoveUp without blocking; the End call must receive this IAsyncResult.
        Return Me.BeginInvoke("Catalog_ProductPropertyChoice_MoveUp", New Object() {token, propertyID, choiceID}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndCatalog_ProductPropertyChoice_MoveUp(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' Blocks until MoveUp completes and rethrows any fault.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        ' Index 0 is the move outcome.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Catalog_ProductPropertyChoice_MoveUpAsync(ByVal token As AuthenticationToken, ByVal propertyID As String, ByVal choiceID As String)
        ' Forwards to the four-argument overload with Nothing as user state.
        Me.Catalog_ProductPropertyChoice_MoveUpAsync(token, propertyID, choiceID, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Catalog_ProductPropertyChoice_MoveUpAsync(ByVal token As AuthenticationToken, ByVal propertyID As String, ByVal choiceID As String, ByVal userState As Object)
        ' Created on first MoveUp call and reused afterwards on this instance.
        If (Me.Catalog_ProductPropertyChoice_MoveUpOperationCompleted Is Nothing) Then
            Me.Catalog_ProductPropertyChoice_MoveUpOperationCompleted = AddressOf Me.OnCatalog_ProductPropertyChoice_MoveUpOperationCompleted
        End If
        ' Because several moves may be in flight at once, passing a distinct userState is the only
        ' way the completion handler can tell them apart.
        Me.InvokeAsync("Catalog_ProductPropertyChoice_MoveUp", New Object() {token, propertyID, choiceID}, Me.Catalog_ProductPropertyChoice_MoveUpOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Bridges completion of MoveUp to the public MoveUpCompleted event.
    ''' </summary>
    Private Sub OnCatalog_ProductPropertyChoice_MoveUpOperationCompleted(ByVal arg As Object)
        If (Not (Me.Catalog_ProductPropertyChoice_MoveUpCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Passes through the results, error, cancellation flag and user state unchanged.
            RaiseEvent Catalog_ProductPropertyChoice_MoveUpCompleted(Me, New Catalog_ProductPropertyChoice_MoveUpCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_ProductPropertyCho"& _ 
        "ice_MoveDown", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_ProductPropertyChoice_MoveDown(ByRef token As AuthenticationToken, ByVal propertyID As String, ByVal choiceID As String) As Boolean
        ' Mirror of MoveUp under the MoveDown operation name, with the same {token, propertyID,
        ' choiceID} order.
        Dim results() As Object = Me.Invoke("Catalog_ProductPropertyChoice_MoveDown", New Object() {token, propertyID, choiceID})
        ' The token the service returned replaces the caller's token.
        token = CType(results(1),AuthenticationToken)
        ' A False reply is handed back as False, not as an exception.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginCatalog_ProductPropertyChoice_MoveDown(ByVal token As AuthenticationToken, ByVal propertyID As String, ByVal choiceID As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Starts MoveDown; collect the outcome with EndCatalog_ProductPropertyChoice_MoveDown.
        Return Me.BeginInvoke("Catalog_ProductPropertyChoice_MoveDown", New Object() {token, propertyID, choiceID}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndCatalog_ProductPropertyChoice_MoveDown(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' Waits for the MoveDown started earlier and surfaces any error.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        ' Index 0 holds the Boolean outcome.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Catalog_ProductPropertyChoice_MoveDownAsync(ByVal token As AuthenticationToken, ByVal propertyID As String, ByVal choiceID As String)
        ' Overload without user state; UserState is Nothing in the completion event.
        Me.Catalog_ProductPropertyChoice_MoveDownAsync(token, propertyID, choiceID, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Catalog_ProductPropertyChoice_MoveDownAsync(ByVal token As AuthenticationToken, ByVal propertyID As String, ByVal choiceID As String, ByVal userState As Object)
        ' Lazily created delegate, shared by all MoveDown calls on this instance.
        If (Me.Catalog_ProductPropertyChoice_MoveDownOperationCompleted Is Nothing) Then
            Me.Catalog_ProductPropertyChoice_MoveDownOperationCompleted = AddressOf Me.OnCatalog_ProductPropertyChoice_MoveDownOperationCompleted
        End If
        ' Returns at once; the outcome and new token are available only through MoveDownCompleted.
        Me.InvokeAsync("Catalog_ProductPropertyChoice_MoveDown", New Object() {token, propertyID, choiceID}, Me.Catalog_ProductPropertyChoice_MoveDownOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Does nothing when MoveDownCompleted has no subscriber.
    ''' </summary>
    Private Sub OnCatalog_ProductPropertyChoice_MoveDownOperationCompleted(ByVal arg As Object)
        If (Not (Me.Catalog_ProductPropertyChoice_MoveDownCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Forwards raw results so the event args type can expose the Boolean and token.
            RaiseEvent Catalog_ProductPropertyChoice_MoveDownCompleted(Me, New Catalog_ProductPropertyChoice_MoveDownCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_ProductPropertyCho"& _ 
        "ice_Insert", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_ProductPropertyChoice_Insert(ByRef token As AuthenticationToken, ByVal pc As ProductPropertyChoice) As Boolean
        ' pc is serialized after the token as the choice to insert.
        Dim results() As Object = Me.Invoke("Catalog_ProductPropertyChoice_Insert", New Object() {token, pc})
        ' For example a response {True, tok2} sets token to tok2 before True is returned.
        token = CType(results(1),AuthenticationToken)
        ' The service's Boolean outcome of the insert.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginCatalog_ProductPropertyChoice_Insert(ByVal token As AuthenticationToken, ByVal pc As ProductPropertyChoice, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Starts the choice insert; must be finished with EndCatalog_ProductPropertyChoice_Insert.
        Return Me.BeginInvoke("Catalog_ProductPropertyChoice_Insert", New Object() {token, pc}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndCatalog_ProductPropertyChoice_Insert(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' Blocks for the insert response and rethrows any fault.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        ' Index 0 holds the insert outcome.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Catalog_ProductPropertyChoice_InsertAsync(ByVal token As AuthenticationToken, ByVal pc As ProductPropertyChoice)
        ' Passes Nothing as user state to the full overload.
        Me.Catalog_ProductPropertyChoice_InsertAsync(token, pc, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Catalog_ProductPropertyChoice_InsertAsync(ByVal token As AuthenticationToken, ByVal pc As ProductPropertyChoice, ByVal userState As Object)
        ' One delegate per instance for all choice inserts, made on first use.
        If (Me.Catalog_ProductPropertyChoice_InsertOperationCompleted Is Nothing) Then
            Me.Catalog_ProductPropertyChoice_InsertOperationCompleted = AddressOf Me.OnCatalog_ProductPropertyChoice_InsertOperationCompleted
        End If
        ' Starts the insert in the background; its outcome goes to
        ' OnCatalog_ProductPropertyChoice_InsertOperationCompleted.
        Me.InvokeAsync("Catalog_ProductPropertyChoice_Insert", New Object() {token, pc}, Me.Catalog_ProductPropertyChoice_InsertOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Raises the choice insert's Completed event for any attached handler.
    ''' </summary>
    Private Sub OnCatalog_ProductPropertyChoice_InsertOperationCompleted(ByVal arg As Object)
        If (Not (Me.Catalog_ProductPropertyChoice_InsertCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Results, Error, Cancelled and UserState reach the handler unchanged, so a failed
            ' insert is seen only through Error.
            RaiseEvent Catalog_ProductPropertyChoice_InsertCompleted(Me, New Catalog_ProductPropertyChoice_InsertCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
End Class
