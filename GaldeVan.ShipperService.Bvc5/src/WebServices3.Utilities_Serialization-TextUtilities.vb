' Forwards utility operations to a remote SOAP web service through the inherited
' SoapHttpClientProtocol plumbing: a seeded random integer, XML serialization and deserialization,
' string padding and trimming, a number-to-string call, DataTable-to-array translation and a
' category URL builder. Most operations come in three forms: a blocking call through Invoke, a
' Begin/End pair through BeginInvoke/EndInvoke, and an event-based Async form through InvokeAsync,
' whose completion callback raises a matching Completed event. Every request sends an
' AuthenticationToken first, and each blocking or End method reads a token back from results(1)
' into the caller's ByRef variable, so callers should keep the token they get back. The
' operation's return value is always taken from results(0). Each completion-callback field is
' created on the first Async call and reused on later calls.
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
    ''' Convenience overload that passes Nothing as userState, so the Completed event reports a
    ''' UserState of Nothing and callers cannot tell overlapping calls apart by state.
    ''' </summary>
    Public Overloads Sub Utilities_RandomNumbers_RandomInteger_WithSeedAsync(ByVal token As AuthenticationToken, ByVal maxNumber As Integer, ByVal minNumber As Integer, ByVal seed As Integer)
        Me.Utilities_RandomNumbers_RandomInteger_WithSeedAsync(token, maxNumber, minNumber, seed, Nothing)
    End Sub
    
    ''' <summary>
    ''' Starts a non-blocking call; the result arrives only through the Completed event, and no
    ''' token is written back to the caller here.
    ''' </summary>
    Public Overloads Sub Utilities_RandomNumbers_RandomInteger_WithSeedAsync(ByVal token As AuthenticationToken, ByVal maxNumber As Integer, ByVal minNumber As Integer, ByVal seed As Integer, ByVal userState As Object)
        ' The SendOrPostCallback delegate is built once and cached in the field, so repeated Async
        ' calls share one delegate instead of allocating a new one each time.
        If (Me.Utilities_RandomNumbers_RandomInteger_WithSeedOperationCompleted Is Nothing) Then
            Me.Utilities_RandomNumbers_RandomInteger_WithSeedOperationCompleted = AddressOf Me.OnUtilities_RandomNumbers_RandomInteger_WithSeedOperationCompleted
        End If
        ' The argument array is serialized in this exact order, so maxNumber must come before
        ' minNumber; swapping them would still compile, because both are Integer, but the service
        ' would receive the bounds reversed.
        Me.InvokeAsync("Utilities_RandomNumbers_RandomInteger_WithSeed", New Object() {token, maxNumber, minNumber, seed}, Me.Utilities_RandomNumbers_RandomInteger_WithSeedOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' InvokeAsync calls this when the request finishes, whether it succeeded, failed or was
    ''' cancelled, and arg carries the outcome as InvokeCompletedEventArgs.
    ''' </summary>
    Private Sub OnUtilities_RandomNumbers_RandomInteger_WithSeedOperationCompleted(ByVal arg As Object)
        ' If no handler is subscribed, the outcome is dropped silently, including any error from
        ' the call.
        If (Not (Me.Utilities_RandomNumbers_RandomInteger_WithSeedCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Results, Error, Cancelled and UserState are copied unchanged into the
            ' operation-specific event args, so handlers should check Error and Cancelled before
            ' they read a result.
            RaiseEvent Utilities_RandomNumbers_RandomInteger_WithSeedCompleted(Me, New Utilities_RandomNumbers_RandomInteger_WithSeedCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' The document/literal wrapped binding makes the operation name the wrapper element and sends
    ''' each argument as a child element in array order, so the method and argument names have to
    ''' match the service contract.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Utilities_Serialization_SerializeToXml", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Utilities_Serialization_SerializeToXml(ByRef token As AuthenticationToken, ByVal item As Object) As String
        ' Invoke blocks until the response arrives and throws on a SOAP fault or transport
        ' failure. The returned array holds the return value at index 0, followed by ByRef values
        ' in declaration order, so the echoed token is at index 1.
        Dim results() As Object = Me.Invoke("Utilities_Serialization_SerializeToXml", New Object() {token, item})
        ' The caller's token variable is overwritten with whatever the service sends back. If the
        ' response carries no token, the variable becomes Nothing.
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),String)
    End Function
    
    ''' <summary>
    ''' The token goes ByVal here; the token the service returns can only be read through the
    ''' matching End call.
    ''' </summary>
    Public Function BeginUtilities_Serialization_SerializeToXml(ByVal token As AuthenticationToken, ByVal item As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Utilities_Serialization_SerializeToXml", New Object() {token, item}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' The asyncResult must be the one returned by BeginUtilities_Serialization_SerializeToXml.
    ''' EndInvoke waits for completion if needed and rethrows any failure from the call.
    ''' </summary>
    Public Function EndUtilities_Serialization_SerializeToXml(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As String
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),String)
    End Function
    
    ''' <summary>
    ''' Same as the overload below with no userState.
    ''' </summary>
    Public Overloads Sub Utilities_Serialization_SerializeToXmlAsync(ByVal token As AuthenticationToken, ByVal item As Object)
        Me.Utilities_Serialization_SerializeToXmlAsync(token, item, Nothing)
    End Sub
    
    ''' <summary>
    ''' Uses the same lazy delegate caching as the other Async methods. The item object is
    ''' serialized into the request as-is.
    ''' </summary>
    Public Overloads Sub Utilities_Serialization_SerializeToXmlAsync(ByVal token As AuthenticationToken, ByVal item As Object, ByVal userState As Object)
        If (Me.Utilities_Serialization_SerializeToXmlOperationCompleted Is Nothing) Then
            Me.Utilities_Serialization_SerializeToXmlOperationCompleted = AddressOf Me.OnUtilities_Serialization_SerializeToXmlOperationCompleted
        End If
        ' token and item are sent in that order to match the blocking form.
        Me.InvokeAsync("Utilities_Serialization_SerializeToXml", New Object() {token, item}, Me.Utilities_Serialization_SerializeToXmlOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Runs on completion of SerializeToXml's Async form; skipped when no handler is attached.
    ''' </summary>
    Private Sub OnUtilities_Serialization_SerializeToXmlOperationCompleted(ByVal arg As Object)
        If (Not (Me.Utilities_Serialization_SerializeToXmlCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The event args receive the raw results array, in which the serialized string sits at
            ' index 0.
            RaiseEvent Utilities_Serialization_SerializeToXmlCompleted(Me, New Utilities_Serialization_SerializeToXmlCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Separate wrapped SOAP action for deserialization. The action string is split across two
    ''' lines only because of its length.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Utilities_Serializ"& _ 
        "ation_DeserializeFromXml", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Utilities_Serialization_DeserializeFromXml(ByRef token As AuthenticationToken, ByVal item As String, ByVal type As Type) As Object
        ' The target Type is sent alongside the XML text, so the service decides what object to
        ' rebuild from item.
        Dim results() As Object = Me.Invoke("Utilities_Serialization_DeserializeFromXml", New Object() {token, item, type})
        token = CType(results(1),AuthenticationToken)
        ' Unlike the other operations, the value is returned without a cast, so the caller must
        ' convert the Object to the type it asked for.
        Return results(0)
    End Function
    
    ''' <summary>
    ''' As with the other Begin methods, only the End call exposes the returned token.
    ''' </summary>
    Public Function BeginUtilities_Serialization_DeserializeFromXml(ByVal token As AuthenticationToken, ByVal item As String, ByVal type As Type, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Utilities_Serialization_DeserializeFromXml", New Object() {token, item, type}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Returns results(0) as a plain Object, so the caller must cast it as in the blocking form.
    ''' </summary>
    Public Function EndUtilities_Serialization_DeserializeFromXml(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Object
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return results(0)
    End Function
    
    ''' <summary>
    ''' Delegates to the userState overload with Nothing.
    ''' </summary>
    Public Overloads Sub Utilities_Serialization_DeserializeFromXmlAsync(ByVal token As AuthenticationToken, ByVal item As String, ByVal type As Type)
        Me.Utilities_Serialization_DeserializeFromXmlAsync(token, item, type, Nothing)
    End Sub
    
    ''' <summary>
    ''' Creates the completion delegate on first use, then queues the request with token, item and
    ''' type in service order.
    ''' </summary>
    Public Overloads Sub Utilities_Serialization_DeserializeFromXmlAsync(ByVal token As AuthenticationToken, ByVal item As String, ByVal type As Type, ByVal userState As Object)
        If (Me.Utilities_Serialization_DeserializeFromXmlOperationCompleted Is Nothing) Then
            Me.Utilities_Serialization_DeserializeFromXmlOperationCompleted = AddressOf Me.OnUtilities_Serialization_DeserializeFromXmlOperationCompleted
        End If
        Me.InvokeAsync("Utilities_Serialization_DeserializeFromXml", New Object() {token, item, type}, Me.Utilities_Serialization_DeserializeFromXmlOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Bridges InvokeAsync's completion to the DeserializeFromXml Completed event.
    ''' </summary>
    Private Sub OnUtilities_Serialization_DeserializeFromXmlOperationCompleted(ByVal arg As Object)
        If (Not (Me.Utilities_Serialization_DeserializeFromXmlCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Passes the untyped results array through. The deserialized object is at index 0 and
            ' the token at index 1.
            RaiseEvent Utilities_Serialization_DeserializeFromXmlCompleted(Me, New Utilities_Serialization_DeserializeFromXmlCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Wrapped SOAP action for the right-side padding operation.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Utilities_TextUtil"& _ 
        "ities_PadString", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Utilities_TextUtilities_PadString(ByRef token As AuthenticationToken, ByVal sourceString As String, ByVal maxLength As Integer, ByVal padCharacter As String) As String
        ' padCharacter is sent as a String, not a Char, so whatever string the caller passes goes
        ' to the service unchanged. The order is source, length, then pad text.
        Dim results() As Object = Me.Invoke("Utilities_TextUtilities_PadString", New Object() {token, sourceString, maxLength, padCharacter})
        ' The refreshed token replaces the caller's token before the padded string is returned.
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),String)
    End Function
    
    ''' <summary>
    ''' Begin form of PadString; pair it with EndUtilities_TextUtilities_PadString to get both the
    ''' string and the token.
    ''' </summary>
    Public Function BeginUtilities_TextUtilities_PadString(ByVal token As AuthenticationToken, ByVal sourceString As String, ByVal maxLength As Integer, ByVal padCharacter As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Utilities_TextUtilities_PadString", New Object() {token, sourceString, maxLength, padCharacter}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Blocks until the matching Begin call completes, then unpacks the result string and the token
    ''' the same way as the blocking form.
    ''' </summary>
    Public Function EndUtilities_TextUtilities_PadString(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As String
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),String)
    End Function
    
    ''' <summary>
    ''' Convenience overload that passes Nothing as userState.
    ''' </summary>
    Public Overloads Sub Utilities_TextUtilities_PadStringAsync(ByVal token As AuthenticationToken, ByVal sourceString As String, ByVal maxLength As Integer, ByVal padCharacter As String)
        Me.Utilities_TextUtilities_PadStringAsync(token, sourceString, maxLength, padCharacter, Nothing)
    End Sub
    
    ''' <summary>
    ''' Event-based PadString; the padded text arrives through the Completed event args.
    ''' </summary>
    Public Overloads Sub Utilities_TextUtilities_PadStringAsync(ByVal token As AuthenticationToken, ByVal sourceString As String, ByVal maxLength As Integer, ByVal padCharacter As String, ByVal userState As Object)
        If (Me.Utilities_TextUtilities_PadStringOperationCompleted Is Nothing) Then
            Me.Utilities_TextUtilities_PadStringOperationCompleted = AddressOf Me.OnUtilities_TextUtilities_PadStringOperationCompleted
        End If
        ' The argument order matches the blocking PadString call exactly.
        Me.InvokeAsync("Utilities_TextUtilities_PadString", New Object() {token, sourceString, maxLength, padCharacter}, Me.Utilities_TextUtilities_PadStringOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Raises the PadString Completed event only when at least one handler is registered.
    ''' </summary>
    Private Sub OnUtilities_TextUtilities_PadStringOperationCompleted(ByVal arg As Object)
        If (Not (Me.Utilities_TextUtilities_PadStringCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Utilities_TextUtilities_PadStringCompleted(Me, New Utilities_TextUtilities_PadStringCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Wrapped SOAP action for left-side padding. It has the same parameters as PadString and
    ''' differs only in the operation name.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Utilities_TextUtil"& _ 
        "ities_PadStringLeft", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Utilities_TextUtilities_PadStringLeft(ByRef token As AuthenticationToken, ByVal sourceString As String, ByVal maxLength As Integer, ByVal padCharacter As String) As String
        ' Sends the same four arguments as PadString, so a typo in the operation name string is
        ' the only thing that tells the two apart on the wire.
        Dim results() As Object = Me.Invoke("Utilities_TextUtilities_PadStringLeft", New Object() {token, sourceString, maxLength, padCharacter})
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),String)
    End Function
    
    ''' <summary>
    ''' Begin form of PadStringLeft; the caller needs EndUtilities_TextUtilities_PadStringLeft to
    ''' read the result.
    ''' </summary>
    Public Function BeginUtilities_TextUtilities_PadStringLeft(ByVal token As AuthenticationToken, ByVal sourceString As String, ByVal maxLength As Integer, ByVal padCharacter As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Utilities_TextUtilities_PadStringLeft", New Object() {token, sourceString, maxLength, padCharacter}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Casts results(0) to String and results(1) to AuthenticationToken, as the blocking form does.
    ''' </summary>
    Public Function EndUtilities_TextUtilities_PadStringLeft(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As String
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),String)
    End Function
    
    ''' <summary>
    ''' Passes Nothing as userState to the full Async overload.
    ''' </summary>
    Public Overloads Sub Utilities_TextUtilities_PadStringLeftAsync(ByVal token As AuthenticationToken, ByVal sourceString As String, ByVal maxLength As Integer, ByVal padCharacter As String)
        Me.Utilities_TextUtilities_PadStringLeftAsync(token, sourceString, maxLength, padCharacter, Nothing)
    End Sub
    
    ''' <summary>
    ''' Caches the PadStringLeft completion delegate on first use, then starts the request.
    ''' </summary>
    Public Overloads Sub Utilities_TextUtilities_PadStringLeftAsync(ByVal token As AuthenticationToken, ByVal sourceString As String, ByVal maxLength As Integer, ByVal padCharacter As String, ByVal userState As Object)
        If (Me.Utilities_TextUtilities_PadStringLeftOperationCompleted Is Nothing) Then
            Me.Utilities_TextUtilities_PadStringLeftOperationCompleted = AddressOf Me.OnUtilities_TextUtilities_PadStringLeftOperationCompleted
        End If
        Me.InvokeAsync("Utilities_TextUtilities_PadStringLeft", New Object() {token, sourceString, maxLength, padCharacter}, Me.Utilities_TextUtilities_PadStringLeftOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Turns InvokeAsync's completion into the PadStringLeft Completed event.
    ''' </summary>
    Private Sub OnUtilities_TextUtilities_PadStringLeftOperationCompleted(ByVal arg As Object)
        If (Not (Me.Utilities_TextUtilities_PadStringLeftCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Utilities_TextUtilities_PadStringLeftCompleted(Me, New Utilities_TextUtilities_PadStringLeftCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Wrapped SOAP action for turning an Integer into text.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Utilities_TextUtil"& _ 
        "ities_GetStringRepresentation", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Utilities_TextUtilities_GetStringRepresentation(ByRef token As AuthenticationToken, ByVal number As Integer) As String
        ' Only the token and the number are sent; any formatting rules are applied by the service.
        Dim results() As Object = Me.Invoke("Utilities_TextUtilities_GetStringRepresentation", New Object() {token, number})
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),String)
    End Function
    
    ''' <summary>
    ''' Begin form of GetStringRepresentation with the usual callback and state pass-through.
    ''' </summary>
    Public Function BeginUtilities_TextUtilities_GetStringRepresentation(ByVal token As AuthenticationToken, ByVal number As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Utilities_TextUtilities_GetStringRepresentation", New Object() {token, number}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Unpacks the text at index 0 and the refreshed token at index 1.
    ''' </summary>
    Public Function EndUtilities_TextUtilities_GetStringRepresentation(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As String
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),String)
    End Function
    
    ''' <summary>
    ''' Convenience overload with no userState.
    ''' </summary>
    Public Overloads Sub Utilities_TextUtilities_GetStringRepresentationAsync(ByVal token As AuthenticationToken, ByVal number As Integer)
        Me.Utilities_TextUtilities_GetStringRepresentationAsync(token, number, Nothing)
    End Sub
    
    ''' <summary>
    ''' Lazily creates the completion delegate, then queues the request with token and number.
    ''' </summary>
    Public Overloads Sub Utilities_TextUtilities_GetStringRepresentationAsync(ByVal token As AuthenticationToken, ByVal number As Integer, ByVal userState As Object)
        If (Me.Utilities_TextUtilities_GetStringRepresentationOperationCompleted Is Nothing) Then
            Me.Utilities_TextUtilities_GetStringRepresentationOperationCompleted = AddressOf Me.OnUtilities_TextUtilities_GetStringRepresentationOperationCompleted
        End If
        Me.InvokeAsync("Utilities_TextUtilities_GetStringRepresentation", New Object() {token, number}, Me.Utilities_TextUtilities_GetStringRepresentationOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Raises the GetStringRepresentation Completed event when a handler exists; otherwise the
    ''' outcome is discarded.
    ''' </summary>
    Private Sub OnUtilities_TextUtilities_GetStringRepresentationOperationCompleted(ByVal arg As Object)
        If (Not (Me.Utilities_TextUtilities_GetStringRepresentationCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Utilities_TextUtilities_GetStringRepresentationCompleted(Me, New Utilities_TextUtilities_GetStringRepresentationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Wrapped SOAP action for cutting a string down to a maximum length.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Utilities_TextUtil"& _ 
        "ities_TrimToLength", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Utilities_TextUtilities_TrimToLength(ByRef token As AuthenticationToken, ByVal input As String, ByVal maxLength As Integer) As String
        ' input and maxLength are forwarded untouched, so any length checks, including zero or
        ' negative values, are left to the service.
        Dim results() As Object = Me.Invoke("Utilities_TextUtilities_TrimToLength", New Object() {token, input, maxLength})
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),String)
    End Function
    
    ''' <summary>
    ''' Begin form of TrimToLength; the token is returned only through the End call.
    ''' </summary>
    Public Function BeginUtilities_TextUtilities_TrimToLength(ByVal token As AuthenticationToken, ByVal input As String, ByVal maxLength As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Utilities_TextUtilities_TrimToLength", New Object() {token, input, maxLength}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Waits for the operation started by BeginUtilities_TextUtilities_TrimToLength and returns the
    ''' trimmed string.
    ''' </summary>
    Public Function EndUtilities_TextUtilities_TrimToLength(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As String
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),String)
    End Function
    
    ''' <summary>
    ''' Passes Nothing as userState to the full overload.
    ''' </summary>
    Public Overloads Sub Utilities_TextUtilities_TrimToLengthAsync(ByVal token As AuthenticationToken, ByVal input As String, ByVal maxLength As Integer)
        Me.Utilities_TextUtilities_TrimToLengthAsync(token, input, maxLength, Nothing)
    End Sub
    
    ''' <summary>
    ''' Event-based TrimToLength using the shared lazy-delegate pattern.
    ''' </summary>
    Public Overloads Sub Utilities_TextUtilities_TrimToLengthAsync(ByVal token As AuthenticationToken, ByVal input As String, ByVal maxLength As Integer, ByVal userState As Object)
        If (Me.Utilities_TextUtilities_TrimToLengthOperationCompleted Is Nothing) Then
            Me.Utilities_TextUtilities_TrimToLengthOperationCompleted = AddressOf Me.OnUtilities_TextUtilities_TrimToLengthOperationCompleted
        End If
        Me.InvokeAsync("Utilities_TextUtilities_TrimToLength", New Object() {token, input, maxLength}, Me.Utilities_TextUtilities_TrimToLengthOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Completion bridge for TrimToLength. The raw results array goes into the event args.
    ''' </summary>
    Private Sub OnUtilities_TextUtilities_TrimToLengthOperationCompleted(ByVal arg As Object)
        If (Not (Me.Utilities_TextUtilities_TrimToLengthCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Utilities_TextUtilities_TrimToLengthCompleted(Me, New Utilities_TextUtilities_TrimToLengthCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Wrapped SOAP action that sends a whole DataTable and receives a string array.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Utilities_Transla"& _ 
        "tors_DataTableToArray", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Utilities_Translators_DataTableToArray(ByRef token As AuthenticationToken, ByVal dt As System.Data.DataTable) As String()
        ' The DataTable is serialized in full into the request, so large tables make large
        ' messages.
        Dim results() As Object = Me.Invoke("Utilities_Translators_DataTableToArray", New Object() {token, dt})
        token = CType(results(1),AuthenticationToken)
        ' The return value is cast to String(), so the response element must be a string array; a
        ' different shape fails the cast at runtime.
        Return CType(results(0),String())
    End Function
    
    ''' <summary>
    ''' Begin form of DataTableToArray; the table is captured in the argument array when the call
    ''' starts.
    ''' </summary>
    Public Function BeginUtilities_Translators_DataTableToArray(ByVal token As AuthenticationToken, ByVal dt As System.Data.DataTable, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Utilities_Translators_DataTableToArray", New Object() {token, dt}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Casts index 0 to String() and index 1 to AuthenticationToken, as the blocking form does.
    ''' </summary>
    Public Function EndUtilities_Translators_DataTableToArray(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As String()
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),String())
    End Function
    
    ''' <summary>
    ''' Convenience overload that passes Nothing as userState.
    ''' </summary>
    Public Overloads Sub Utilities_Translators_DataTableToArrayAsync(ByVal token As AuthenticationToken, ByVal dt As System.Data.DataTable)
        Me.Utilities_Translators_DataTableToArrayAsync(token, dt, Nothing)
    End Sub
    
    ''' <summary>
    ''' Caches the DataTableToArray completion delegate on first use, then starts the request.
    ''' </summary>
    Public Overloads Sub Utilities_Translators_DataTableToArrayAsync(ByVal token As AuthenticationToken, ByVal dt As System.Data.DataTable, ByVal userState As Object)
        If (Me.Utilities_Translators_DataTableToArrayOperationCompleted Is Nothing) Then
            Me.Utilities_Translators_DataTableToArrayOperationCompleted = AddressOf Me.OnUtilities_Translators_DataTableToArrayOperationCompleted
        End If
        Me.InvokeAsync("Utilities_Translators_DataTableToArray", New Object() {token, dt}, Me.Utilities_Translators_DataTableToArrayOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Raises the DataTableToArray Completed event with the raw results when a handler is attached.
    ''' </summary>
    Private Sub OnUtilities_Translators_DataTableToArrayOperationCompleted(ByVal arg As Object)
        If (Not (Me.Utilities_Translators_DataTableToArrayCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Utilities_Translators_DataTableToArrayCompleted(Me, New Utilities_Translators_DataTableToArrayCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Wrapped SOAP action that builds a URL string for a Category.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Utilities_UrlRewrit"& _ 
        "er_BuildPhysicalUrlForCategory", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Utilities_UrlRewriter_BuildPhysicalUrlForCategory(ByRef token As AuthenticationToken, ByVal c As Category, ByVal additionalParams As String) As String
        ' The Category object c is serialized into the request, and additionalParams goes as a
        ' plain string, so the service builds the URL from whatever the client-side Category
        ' contains.
        Dim results() As Object = Me.Invoke("Utilities_UrlRewriter_BuildPhysicalUrlForCategory", New Object() {token, c, additionalParams})
        ' As with every other blocking method here, the caller's token is replaced by the one the
        ' service returns.
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),String)
    End Function
    
End Class
