' Calls a remote SOAP service for address operations. Each operation comes in up to three forms: a
' blocking call, a Begin/End pair, and an event-driven Async overload pair with a private
' completion handler. Every form packs its arguments into an Object array in parameter order and
' hands it to the base SoapHttpClientProtocol under an operation-name string. It then reads the
' reply array, where index 0 holds the return value and later indexes hold the ByRef parameters in
' order. The authentication token travels both ways, so callers must keep the token handed back.
' The Async forms cache one completion delegate per operation on the instance and raise that
' operation's Completed event.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml
Imports System.Xml.Serialization


Partial Public Class WebServices3
    Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
    
    ''' <summary>
    ''' Starts the write-list call without blocking. Token and xw go by value here because their
    ''' returned values come back only through EndContacts_Address_WriteAddressListToXml, which must
    ''' receive this IAsyncResult.
    ''' </summary>
    Public Function BeginContacts_Address_WriteAddressListToXml(ByVal token As AuthenticationToken, ByVal source() As Address, ByVal xw As XmlTextWriter, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' The base class serializes the array positionally, so reordering token, source and xw
        ' here changes which SOAP element each value lands in.
        Return Me.BeginInvoke("Contacts_Address_WriteAddressListToXml", New Object() {token, source, xw}, callback, asyncState)
    End Function
    
    Public Function EndContacts_Address_WriteAddressListToXml(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken, ByRef xw As XmlTextWriter) As Boolean
        ' EndInvoke waits if the call is still running, and rethrows any exception the call
        ' produced, including SOAP faults.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        ' The reply holds the return value first, then the ByRef values in order. For a reply of
        ' {True, t2, w2}, token becomes t2, xw becomes w2, and the function returns True.
        token = CType(results(1),AuthenticationToken)
        xw = CType(results(2),XmlTextWriter)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Passes Nothing as userState, so nothing in the Completed event args tells overlapping calls
    ''' started this way apart.
    ''' </summary>
    Public Overloads Sub Contacts_Address_WriteAddressListToXmlAsync(ByVal token As AuthenticationToken, ByVal source() As Address, ByVal xw As XmlTextWriter)
        Me.Contacts_Address_WriteAddressListToXmlAsync(token, source, xw, Nothing)
    End Sub
    
    Public Overloads Sub Contacts_Address_WriteAddressListToXmlAsync(ByVal token As AuthenticationToken, ByVal source() As Address, ByVal xw As XmlTextWriter, ByVal userState As Object)
        ' Creates the completion delegate only on first use and stores it in the field, so later
        ' async calls on this instance reuse it instead of allocating a new one.
        If (Me.Contacts_Address_WriteAddressListToXmlOperationCompleted Is Nothing) Then
            Me.Contacts_Address_WriteAddressListToXmlOperationCompleted = AddressOf Me.OnContacts_Address_WriteAddressListToXmlOperationCompleted
        End If
        ' InvokeAsync returns at once. When the reply or an error arrives, the base class calls
        ' the cached delegate with an InvokeCompletedEventArgs, normally on the synchronization
        ' context that was current at this call.
        Me.InvokeAsync("Contacts_Address_WriteAddressListToXml", New Object() {token, source, xw}, Me.Contacts_Address_WriteAddressListToXmlOperationCompleted, userState)
    End Sub
    
    Private Sub OnContacts_Address_WriteAddressListToXmlOperationCompleted(ByVal arg As Object)
        ' Checks the event's backing field so that, with no subscriber, no event args are built.
        ' Any error is then dropped as well, since errors travel only inside those args.
        If (Not (Me.Contacts_Address_WriteAddressListToXmlCompletedEvent) Is Nothing) Then
            ' The Results array in these args has the same layout as the EndInvoke reply: the
            ' return value at index 0, then the token, then xw.
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Forwards Results, Error, Cancelled and UserState unchanged. Handlers should test
            ' Error and Cancelled before reading results from the typed args.
            RaiseEvent Contacts_Address_WriteAddressListToXmlCompleted(Me, New Contacts_Address_WriteAddressListToXmlCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Document/literal wrapped style sends one request element named after the operation in the
    ''' request namespace, with each parameter as a child. The action string must match what the
    ''' server dispatches on.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Contacts_Address" &  _
        "_WriteAddressListToXmlString", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Contacts_Address_WriteAddressListToXmlString(ByRef token As AuthenticationToken, ByVal source() As Address) As String
        ' Blocks the calling thread for the whole HTTP round trip. A fault returned by the server
        ' surfaces as an exception thrown from Invoke, and the token is then left unchanged.
        Dim results() As Object = Me.Invoke("Contacts_Address_WriteAddressListToXmlString", New Object() {token, source})
        ' Because token is ByRef, the caller's variable is replaced with the server's copy. Any
        ' other reference the caller keeps to the old token is not updated.
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),String)
    End Function
    
    ''' <summary>
    ''' The Begin half of the string variant. Each IAsyncResult it returns must go to
    ''' EndContacts_Address_WriteAddressListToXmlString exactly once to collect the text or the
    ''' fault.
    ''' </summary>
    Public Function BeginContacts_Address_WriteAddressListToXmlString(ByVal token As AuthenticationToken, ByVal source() As Address, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Contacts_Address_WriteAddressListToXmlString", New Object() {token, source}, callback, asyncState)
    End Function
    
    Public Function EndContacts_Address_WriteAddressListToXmlString(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As String
        ' For a reply of {text, t2}, token becomes t2 and the function returns text.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),String)
    End Function
    
    ''' <summary>
    ''' A shorthand that runs the userState overload with Nothing as the state.
    ''' </summary>
    Public Overloads Sub Contacts_Address_WriteAddressListToXmlStringAsync(ByVal token As AuthenticationToken, ByVal source() As Address)
        Me.Contacts_Address_WriteAddressListToXmlStringAsync(token, source, Nothing)
    End Sub
    
    Public Overloads Sub Contacts_Address_WriteAddressListToXmlStringAsync(ByVal token As AuthenticationToken, ByVal source() As Address, ByVal userState As Object)
        ' Each operation has its own delegate field, so a completion of this operation routes only
        ' to its own handler and event, never to the write-list handler.
        If (Me.Contacts_Address_WriteAddressListToXmlStringOperationCompleted Is Nothing) Then
            Me.Contacts_Address_WriteAddressListToXmlStringOperationCompleted = AddressOf Me.OnContacts_Address_WriteAddressListToXmlStringOperationCompleted
        End If
        ' userState comes back unchanged in the Completed args. A non-Nothing value lets one
        ' handler match each reply to the request that started it.
        Me.InvokeAsync("Contacts_Address_WriteAddressListToXmlString", New Object() {token, source}, Me.Contacts_Address_WriteAddressListToXmlStringOperationCompleted, userState)
    End Sub
    
    Private Sub OnContacts_Address_WriteAddressListToXmlStringOperationCompleted(ByVal arg As Object)
        ' With a subscriber present, the generic args are rewrapped as the string-specific args
        ' type before the event is raised.
        If (Not (Me.Contacts_Address_WriteAddressListToXmlStringCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Contacts_Address_WriteAddressListToXmlStringCompleted(Me, New Contacts_Address_WriteAddressListToXmlStringCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' The XML text travels as a plain string element, and the addresses parsed from it come back
    ''' as an array of Address objects.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Contacts_Address" &  _
        "_ReadAddressesFromXml", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Contacts_Address_ReadAddressesFromXml(ByRef token As AuthenticationToken, ByVal xmlData As String) As Address()
        ' Only the token and the XML string are sent, so any parsing failure shows up as a server
        ' fault thrown from Invoke.
        Dim results() As Object = Me.Invoke("Contacts_Address_ReadAddressesFromXml", New Object() {token, xmlData})
        token = CType(results(1),AuthenticationToken)
        ' Casts the returned element to an Address array. A value of any other type makes CType
        ' throw InvalidCastException.
        Return CType(results(0),Address())
    End Function
    
    ''' <summary>
    ''' Non-blocking form of the XML read. Token goes by value, and its updated copy comes back only
    ''' through EndContacts_Address_ReadAddressesFromXml.
    ''' </summary>
    Public Function BeginContacts_Address_ReadAddressesFromXml(ByVal token As AuthenticationToken, ByVal xmlData As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Contacts_Address_ReadAddressesFromXml", New Object() {token, xmlData}, callback, asyncState)
    End Function
    
    Public Function EndContacts_Address_ReadAddressesFromXml(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Address()
        ' Faults from the read are rethrown here rather than at Begin time, so wrap this call, not
        ' the Begin call, in error handling.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Address())
    End Function
    
    ''' <summary>
    ''' Starts the read with no userState, so handlers must rely on other state to know which XML
    ''' string a reply belongs to.
    ''' </summary>
    Public Overloads Sub Contacts_Address_ReadAddressesFromXmlAsync(ByVal token As AuthenticationToken, ByVal xmlData As String)
        Me.Contacts_Address_ReadAddressesFromXmlAsync(token, xmlData, Nothing)
    End Sub
    
    Public Overloads Sub Contacts_Address_ReadAddressesFromXmlAsync(ByVal token As AuthenticationToken, ByVal xmlData As String, ByVal userState As Object)
        ' Checks and sets the field without a lock. Two threads starting the first call at once
        ' may each assign a delegate, and both delegates point at the same handler.
        If (Me.Contacts_Address_ReadAddressesFromXmlOperationCompleted Is Nothing) Then
            Me.Contacts_Address_ReadAddressesFromXmlOperationCompleted = AddressOf Me.OnContacts_Address_ReadAddressesFromXmlOperationCompleted
        End If
        ' The array sent here must keep the order {token, xmlData} to match the Results layout the
        ' handler and typed args expect.
        Me.InvokeAsync("Contacts_Address_ReadAddressesFromXml", New Object() {token, xmlData}, Me.Contacts_Address_ReadAddressesFromXmlOperationCompleted, userState)
    End Sub
    
    Private Sub OnContacts_Address_ReadAddressesFromXmlOperationCompleted(ByVal arg As Object)
        ' Without a subscriber the parsed array is discarded once this handler returns.
        If (Not (Me.Contacts_Address_ReadAddressesFromXmlCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Contacts_Address_ReadAddressesFromXmlCompleted(Me, New Contacts_Address_ReadAddressesFromXmlCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' The omitDeclaration flag is sent as its own element alongside the address to be serialized.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Contacts_Address" &  _
        "_ToXmlString", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Contacts_Address_ToXmlString(ByRef token As AuthenticationToken, ByVal instance As Address, ByVal omitDeclaration As Boolean) As String
        ' The three arguments go in the order token, instance, omitDeclaration. omitDeclaration is
        ' a value-type Boolean, so it is boxed into the Object array.
        Dim results() As Object = Me.Invoke("Contacts_Address_ToXmlString", New Object() {token, instance, omitDeclaration})
        token = CType(results(1),AuthenticationToken)
        ' For a reply of {text, t2}, the caller's token becomes t2 and text is returned.
        Return CType(results(0),String)
    End Function
    
    ''' <summary>
    ''' Begin half of the serialization call. The Boolean flag is fixed when this is called, and the
    ''' matching End method returns only the string and token.
    ''' </summary>
    Public Function BeginContacts_Address_ToXmlString(ByVal token As AuthenticationToken, ByVal instance As Address, ByVal omitDeclaration As Boolean, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Contacts_Address_ToXmlString", New Object() {token, instance, omitDeclaration}, callback, asyncState)
    End Function
    
    Public Function EndContacts_Address_ToXmlString(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As String
        ' The reply contains no copy of instance, because only token is ByRef. Changes the server
        ' makes to its own copy of the address do not reach the caller's object.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),String)
    End Function
    
    ''' <summary>
    ''' Shorthand that calls the four-argument overload with Nothing as the state.
    ''' </summary>
    Public Overloads Sub Contacts_Address_ToXmlStringAsync(ByVal token As AuthenticationToken, ByVal instance As Address, ByVal omitDeclaration As Boolean)
        Me.Contacts_Address_ToXmlStringAsync(token, instance, omitDeclaration, Nothing)
    End Sub
    
    Public Overloads Sub Contacts_Address_ToXmlStringAsync(ByVal token As AuthenticationToken, ByVal instance As Address, ByVal omitDeclaration As Boolean, ByVal userState As Object)
        ' Delegate caching works as in the other operations, but this field belongs only to
        ' ToXmlString.
        If (Me.Contacts_Address_ToXmlStringOperationCompleted Is Nothing) Then
            Me.Contacts_Address_ToXmlStringOperationCompleted = AddressOf Me.OnContacts_Address_ToXmlStringOperationCompleted
        End If
        ' The arguments are captured into a new array at this moment. Changing the caller's
        ' Address afterwards does not affect what is sent only if serialization has already
        ' happened, which is up to the base class's timing.
        Me.InvokeAsync("Contacts_Address_ToXmlString", New Object() {token, instance, omitDeclaration}, Me.Contacts_Address_ToXmlStringOperationCompleted, userState)
    End Sub
    
    Private Sub OnContacts_Address_ToXmlStringOperationCompleted(ByVal arg As Object)
        ' The test reads the event's hidden backing field, which is Nothing until a handler is
        ' attached with AddHandler.
        If (Not (Me.Contacts_Address_ToXmlStringCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Contacts_Address_ToXmlStringCompleted(Me, New Contacts_Address_ToXmlStringCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Inverse of ToXmlString: XML text goes out and one Address comes back.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Contacts_Address" &  _
        "_FromXmlString", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Contacts_Address_FromXmlString(ByRef token As AuthenticationToken, ByVal xml As String) As Address
        ' Sends {token, xml}. Malformed XML is reported by the server as a fault and thrown from
        ' this Invoke.
        Dim results() As Object = Me.Invoke("Contacts_Address_FromXmlString", New Object() {token, xml})
        token = CType(results(1),AuthenticationToken)
        ' Results(0) is cast to a single Address. A reply element of another type makes CType
        ' throw instead of returning a wrong object.
        Return CType(results(0),Address)
    End Function
    
    ''' <summary>
    ''' Begin form of the parse call. The xml string goes by value and does not come back in the
    ''' reply.
    ''' </summary>
    Public Function BeginContacts_Address_FromXmlString(ByVal token As AuthenticationToken, ByVal xml As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Contacts_Address_FromXmlString", New Object() {token, xml}, callback, asyncState)
    End Function
    
    Public Function EndContacts_Address_FromXmlString(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Address
        ' For a reply of {addr, t2}, token becomes t2 and addr is returned.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Address)
    End Function
    
    ''' <summary>
    ''' Shorthand with no userState for the parse call.
    ''' </summary>
    Public Overloads Sub Contacts_Address_FromXmlStringAsync(ByVal token As AuthenticationToken, ByVal xml As String)
        Me.Contacts_Address_FromXmlStringAsync(token, xml, Nothing)
    End Sub
    
    Public Overloads Sub Contacts_Address_FromXmlStringAsync(ByVal token As AuthenticationToken, ByVal xml As String, ByVal userState As Object)
        ' The delegate is bound to OnContacts_Address_FromXmlStringOperationCompleted, so renaming
        ' that handler requires changing this AddressOf as well.
        If (Me.Contacts_Address_FromXmlStringOperationCompleted Is Nothing) Then
            Me.Contacts_Address_FromXmlStringOperationCompleted = AddressOf Me.OnContacts_Address_FromXmlStringOperationCompleted
        End If
        Me.InvokeAsync("Contacts_Address_FromXmlString", New Object() {token, xml}, Me.Contacts_Address_FromXmlStringOperationCompleted, userState)
    End Sub
    
    Private Sub OnContacts_Address_FromXmlStringOperationCompleted(ByVal arg As Object)
        ' Skips the allocation and event when nobody listens, matching the other completion
        ' handlers.
        If (Not (Me.Contacts_Address_FromXmlStringCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Contacts_Address_FromXmlStringCompleted(Me, New Contacts_Address_FromXmlStringCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' The comparison runs on the server. obj is typed Object, so only values the serializer can
    ''' map to a known schema type can be sent.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Contacts_Address" &  _
        "_Equals", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Contacts_Address_Equals(ByRef token As AuthenticationToken, ByVal instance As Address, ByVal obj As Object) As Boolean
        ' Packs {token, instance, obj}. The server receives deserialized copies, so reference
        ' identity between instance and obj is not preserved, and only the sent values are
        ' compared.
        Dim results() As Object = Me.Invoke("Contacts_Address_Equals", New Object() {token, instance, obj})
        token = CType(results(1),AuthenticationToken)
        ' For a reply of {False, t2}, token becomes t2 and False is returned.
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Begin form of the server-side equality check. The Boolean result is available only from
    ''' EndContacts_Address_EqualsAsync's End counterpart, EndContacts_Address_Equals.
    ''' </summary>
    Public Function BeginContacts_Address_Equals(ByVal token As AuthenticationToken, ByVal instance As Address, ByVal obj As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Contacts_Address_Equals", New Object() {token, instance, obj}, callback, asyncState)
    End Function
    
    Public Function EndContacts_Address_Equals(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' The reply is read in the same layout as the blocking form: result at index 0, token at
        ' index 1.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Shorthand with no userState for the equality call.
    ''' </summary>
    Public Overloads Sub Contacts_Address_EqualsAsync(ByVal token As AuthenticationToken, ByVal instance As Address, ByVal obj As Object)
        Me.Contacts_Address_EqualsAsync(token, instance, obj, Nothing)
    End Sub
    
    Public Overloads Sub Contacts_Address_EqualsAsync(ByVal token As AuthenticationToken, ByVal instance As Address, ByVal obj As Object, ByVal userState As Object)
        ' Per-operation delegate field, created on first use and then reused for every later
        ' Equals call on this proxy.
        If (Me.Contacts_Address_EqualsOperationCompleted Is Nothing) Then
            Me.Contacts_Address_EqualsOperationCompleted = AddressOf Me.OnContacts_Address_EqualsOperationCompleted
        End If
        ' userState, when given, is the only per-call value returned unchanged to the handler.
        Me.InvokeAsync("Contacts_Address_Equals", New Object() {token, instance, obj}, Me.Contacts_Address_EqualsOperationCompleted, userState)
    End Sub
    
    Private Sub OnContacts_Address_EqualsOperationCompleted(ByVal arg As Object)
        ' When no handler is attached, the comparison result is silently discarded.
        If (Not (Me.Contacts_Address_EqualsCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Contacts_Address_EqualsCompleted(Me, New Contacts_Address_EqualsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Unlike Equals, the second argument is typed Address, so the serializer writes it as an
    ''' Address element rather than a general object.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Contacts_Address" &  _
        "_IsEqualTo", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Contacts_Address_IsEqualTo(ByRef token As AuthenticationToken, ByVal instance As Address, ByVal a2 As Address) As Boolean
        ' Order {token, instance, a2} fixes which address is treated as the receiver on the server
        ' side.
        Dim results() As Object = Me.Invoke("Contacts_Address_IsEqualTo", New Object() {token, instance, a2})
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Non-blocking IsEqualTo. The IAsyncResult must go to EndContacts_Address_IsEqualTo to get the
    ''' Boolean.
    ''' </summary>
    Public Function BeginContacts_Address_IsEqualTo(ByVal token As AuthenticationToken, ByVal instance As Address, ByVal a2 As Address, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Contacts_Address_IsEqualTo", New Object() {token, instance, a2}, callback, asyncState)
    End Function
    
    Public Function EndContacts_Address_IsEqualTo(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' Rethrows any fault from the comparison, then reads the result at index 0 and the token
        ' at index 1.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Shorthand with Nothing as the state.
    ''' </summary>
    Public Overloads Sub Contacts_Address_IsEqualToAsync(ByVal token As AuthenticationToken, ByVal instance As Address, ByVal a2 As Address)
        Me.Contacts_Address_IsEqualToAsync(token, instance, a2, Nothing)
    End Sub
    
    Public Overloads Sub Contacts_Address_IsEqualToAsync(ByVal token As AuthenticationToken, ByVal instance As Address, ByVal a2 As Address, ByVal userState As Object)
        ' Cached delegate for IsEqualTo completions. It is kept apart from the Equals field so
        ' each event fires only for its own operation.
        If (Me.Contacts_Address_IsEqualToOperationCompleted Is Nothing) Then
            Me.Contacts_Address_IsEqualToOperationCompleted = AddressOf Me.OnContacts_Address_IsEqualToOperationCompleted
        End If
        Me.InvokeAsync("Contacts_Address_IsEqualTo", New Object() {token, instance, a2}, Me.Contacts_Address_IsEqualToOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' The handler only wraps and forwards the args, and leaves interpreting the Boolean result to
    ''' the subscriber.
    ''' </summary>
    Private Sub OnContacts_Address_IsEqualToOperationCompleted(ByVal arg As Object)
        If (Not (Me.Contacts_Address_IsEqualToCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Contacts_Address_IsEqualToCompleted(Me, New Contacts_Address_IsEqualToCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Returns only a Boolean and the token. Because destinationAddress is passed by value and is
    ''' absent from the reply, any copy the server makes is not written back into the caller's
    ''' destination object.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Contacts_Address" &  _
        "_CopyTo", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Contacts_Address_CopyTo(ByRef token As AuthenticationToken, ByVal instance As Address, ByVal destinationAddress As Address) As Boolean
        ' Sends {token, instance, destinationAddress}. Swapping the last two elements would
        ' reverse the copy direction on the server.
        Dim results() As Object = Me.Invoke("Contacts_Address_CopyTo", New Object() {token, instance, destinationAddress})
        token = CType(results(1),AuthenticationToken)
        ' For a reply of {True, t2}, token becomes t2 and True is returned. The caller's
        ' destinationAddress is untouched either way.
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Begin form of CopyTo. Like the blocking call, it does not hand back a copied address object.
    ''' </summary>
    Public Function BeginContacts_Address_CopyTo(ByVal token As AuthenticationToken, ByVal instance As Address, ByVal destinationAddress As Address, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Contacts_Address_CopyTo", New Object() {token, instance, destinationAddress}, callback, asyncState)
    End Function
    
    Public Function EndContacts_Address_CopyTo(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' The reply has two elements here, since only the token is ByRef.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Shorthand with no userState for CopyTo.
    ''' </summary>
    Public Overloads Sub Contacts_Address_CopyToAsync(ByVal token As AuthenticationToken, ByVal instance As Address, ByVal destinationAddress As Address)
        Me.Contacts_Address_CopyToAsync(token, instance, destinationAddress, Nothing)
    End Sub
    
    Public Overloads Sub Contacts_Address_CopyToAsync(ByVal token As AuthenticationToken, ByVal instance As Address, ByVal destinationAddress As Address, ByVal userState As Object)
        ' Delegate cache specific to CopyTo completions.
        If (Me.Contacts_Address_CopyToOperationCompleted Is Nothing) Then
            Me.Contacts_Address_CopyToOperationCompleted = AddressOf Me.OnContacts_Address_CopyToOperationCompleted
        End If
        ' The destination is serialized into the request together with the source, so the server
        ' sees a copy of it, not the caller's object.
        Me.InvokeAsync("Contacts_Address_CopyTo", New Object() {token, instance, destinationAddress}, Me.Contacts_Address_CopyToOperationCompleted, userState)
    End Sub
    
    Private Sub OnContacts_Address_CopyToOperationCompleted(ByVal arg As Object)
        ' Drops the reply when CopyToCompleted has no handler.
        If (Not (Me.Contacts_Address_CopyToCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Contacts_Address_CopyToCompleted(Me, New Contacts_Address_CopyToCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Looks up one address by the bvin string, with the token as the only other argument.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Contacts_Address" &  _
        "_FindByBvin", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Contacts_Address_FindByBvin(ByRef token As AuthenticationToken, ByVal bvin As String) As Address
        ' Sends {token, bvin}. Whether an unknown bvin returns Nothing or raises a fault is
        ' decided by the server.
        Dim results() As Object = Me.Invoke("Contacts_Address_FindByBvin", New Object() {token, bvin})
        token = CType(results(1),AuthenticationToken)
        ' The result is cast to Address. A reply element of Nothing gives Nothing, and a different
        ' type throws InvalidCastException.
        Return CType(results(0),Address)
    End Function
    
    ''' <summary>
    ''' Begin form of the lookup, paired with EndContacts_Address_FindByBvin.
    ''' </summary>
    Public Function BeginContacts_Address_FindByBvin(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Contacts_Address_FindByBvin", New Object() {token, bvin}, callback, asyncState)
    End Function
    
    Public Function EndContacts_Address_FindByBvin(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Address
        ' For a reply of {addr, t2}, token becomes t2 and addr is returned.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Address)
    End Function
    
    ''' <summary>
    ''' Shorthand that supplies Nothing as userState to the three-argument FindByBvinAsync overload.
    ''' </summary>
    Public Overloads Sub Contacts_Address_FindByBvinAsync(ByVal token As AuthenticationToken, ByVal bvin As String)
        Me.Contacts_Address_FindByBvinAsync(token, bvin, Nothing)
    End Sub
    
End Class
