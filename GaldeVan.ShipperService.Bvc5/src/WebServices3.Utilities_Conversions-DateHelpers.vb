' Client-side SOAP proxy members that call remote unit-conversion, card-number and date-formatting
' operations. Each operation is offered three ways: a blocking call, a Begin/End pair built on
' IAsyncResult, and an event-based Async call that reports through a Completed event. Every path
' packs an authentication token and the operation's arguments into an object array and sends it
' through the SoapHttpClientProtocol base. It then unpacks a reply array whose slot 0 is the
' return value and whose slot 1 is the token the server hands back. The event path stores one
' completion delegate per operation in a field, and the base class calls that delegate when the
' reply arrives. Option Strict Off lets the CType calls convert the boxed reply values at run
' time.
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
    Public Function BeginUtilities_Conversions_CentimetersToInches(ByVal token As AuthenticationToken, ByVal centimeters As Decimal, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' The string must name a method of this class that carries SoapDocumentMethodAttribute,
        ' because the base class reads the SOAP action, namespaces and parameter style from that
        ' method. The array order must match that method's parameter list, with token first. This
        ' returns at once. callback runs when the reply is in, and asyncState comes back on the
        ' returned IAsyncResult.
        Return Me.BeginInvoke("Utilities_Conversions_CentimetersToInches", New Object() {token, centimeters}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndUtilities_Conversions_CentimetersToInches(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Decimal
        ' EndInvoke waits if the reply has not arrived and throws if the call failed, so the casts
        ' below run only on a completed reply. asyncResult must be the object returned by the
        ' matching Begin call.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        ' The token went out by value in the Begin call, so this ByRef parameter is the only way
        ' the caller sees the token the server returned in slot 1.
        token = CType(results(1),AuthenticationToken)
        ' Slot 0 holds the return value. For a reply array of {3.5D, tok}, this returns 3.5D after
        ' token has been set to tok.
        Return CType(results(0),Decimal)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Utilities_Conversions_CentimetersToInchesAsync(ByVal token As AuthenticationToken, ByVal centimeters As Decimal)
        ' With Nothing as userState, the Completed event carries no caller state that could tell
        ' overlapping calls apart.
        Me.Utilities_Conversions_CentimetersToInchesAsync(token, centimeters, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Utilities_Conversions_CentimetersToInchesAsync(ByVal token As AuthenticationToken, ByVal centimeters As Decimal, ByVal userState As Object)
        ' The delegate is built on the first call only and kept in the field, so later calls hand
        ' InvokeAsync the same instance instead of allocating a new one.
        If (Me.Utilities_Conversions_CentimetersToInchesOperationCompleted Is Nothing) Then
            Me.Utilities_Conversions_CentimetersToInchesOperationCompleted = AddressOf Me.OnUtilities_Conversions_CentimetersToInchesOperationCompleted
        End If
        ' Returns without waiting. The base class sends the request and later calls the stored
        ' delegate with an InvokeCompletedEventArgs, on the synchronization context captured at
        ' this point when there is one. userState travels with the call, comes back on the event,
        ' and is the key CancelAsync takes to cancel this call.
        Me.InvokeAsync("Utilities_Conversions_CentimetersToInches", New Object() {token, centimeters}, Me.Utilities_Conversions_CentimetersToInchesOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Completion callback for the event path. arg is the InvokeCompletedEventArgs the base class
    ''' built for this call.
    ''' </summary>
    Private Sub OnUtilities_Conversions_CentimetersToInchesOperationCompleted(ByVal arg As Object)
        ' CompletedEvent is the hidden delegate field behind the Completed event. Testing it skips
        ' building an args object when no handler is attached, and RaiseEvent would do nothing in
        ' that case anyway.
        If (Not (Me.Utilities_Conversions_CentimetersToInchesCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Results, Error, Cancelled and UserState are passed on exactly as received, so a
            ' handler reads the outcome, a failure or a cancellation from the typed args object.
            RaiseEvent Utilities_Conversions_CentimetersToInchesCompleted(Me, New Utilities_Conversions_CentimetersToInchesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Utilities_Conversions_Poun"& _ 
        "dsToKilograms", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Utilities_Conversions_PoundsToKilograms(ByRef token As AuthenticationToken, ByVal pounds As Decimal) As Decimal
        ' Blocks until the reply arrives. A SOAP fault or transport failure is thrown from Invoke
        ' before the next line runs, so the caller's token is left unchanged in that case.
        Dim results() As Object = Me.Invoke("Utilities_Conversions_PoundsToKilograms", New Object() {token, pounds})
        ' token is ByRef because the server returns it in the reply. The caller's variable is
        ' overwritten with the object deserialized from slot 1, so it no longer points at the
        ' object the caller passed in.
        token = CType(results(1),AuthenticationToken)
        ' The attribute sends the call as a wrapped literal document whose element names come from
        ' the parameter names, so renaming pounds changes the request XML.
        Return CType(results(0),Decimal)
    End Function
    
    '''<remarks/>
    Public Function BeginUtilities_Conversions_PoundsToKilograms(ByVal token As AuthenticationToken, ByVal pounds As Decimal, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' The string names the blocking method above, so that method's SOAP attribute drives this
        ' request too. Renaming that method without changing this string breaks the Begin, End and
        ' Async paths.
        Return Me.BeginInvoke("Utilities_Conversions_PoundsToKilograms", New Object() {token, pounds}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndUtilities_Conversions_PoundsToKilograms(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Decimal
        ' Call this once for each Begin. The array has the same layout as in the blocking call:
        ' the return value first, then the token.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        ' CType unboxes the Decimal taken from the reply's return element.
        Return CType(results(0),Decimal)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Utilities_Conversions_PoundsToKilogramsAsync(ByVal token As AuthenticationToken, ByVal pounds As Decimal)
        ' Forwards with Nothing as userState.
        Me.Utilities_Conversions_PoundsToKilogramsAsync(token, pounds, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Utilities_Conversions_PoundsToKilogramsAsync(ByVal token As AuthenticationToken, ByVal pounds As Decimal, ByVal userState As Object)
        ' One field serves every event-based call on this proxy instance, so concurrent calls all
        ' complete through the same delegate and are told apart only by their userState.
        If (Me.Utilities_Conversions_PoundsToKilogramsOperationCompleted Is Nothing) Then
            Me.Utilities_Conversions_PoundsToKilogramsOperationCompleted = AddressOf Me.OnUtilities_Conversions_PoundsToKilogramsOperationCompleted
        End If
        ' pounds is boxed into a new array here, so the value sent is the one passed at call time.
        Me.InvokeAsync("Utilities_Conversions_PoundsToKilograms", New Object() {token, pounds}, Me.Utilities_Conversions_PoundsToKilogramsOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Handlers run on the context captured when the call started, such as the UI thread in a forms
    ''' application.
    ''' </summary>
    Private Sub OnUtilities_Conversions_PoundsToKilogramsOperationCompleted(ByVal arg As Object)
        If (Not (Me.Utilities_Conversions_PoundsToKilogramsCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' invokeArgs.Results is the same return-then-token array that the blocking and End
            ' paths read, handed to the typed args unchanged.
            RaiseEvent Utilities_Conversions_PoundsToKilogramsCompleted(Me, New Utilities_Conversions_PoundsToKilogramsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Utilities_Conversions_Kilo"& _ 
        "gramsToPounds", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Utilities_Conversions_KilogramsToPounds(ByRef token As AuthenticationToken, ByVal kilograms As Decimal) As Decimal
        ' Same shape as the other conversions: one Decimal goes out and one Decimal comes back in
        ' slot 0, with the token in slot 1.
        Dim results() As Object = Me.Invoke("Utilities_Conversions_KilogramsToPounds", New Object() {token, kilograms})
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Decimal)
    End Function
    
    '''<remarks/>
    Public Function BeginUtilities_Conversions_KilogramsToPounds(ByVal token As AuthenticationToken, ByVal kilograms As Decimal, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' The string must match the blocking method's name so the base class finds its SOAP
        ' attribute.
        Return Me.BeginInvoke("Utilities_Conversions_KilogramsToPounds", New Object() {token, kilograms}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndUtilities_Conversions_KilogramsToPounds(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Decimal
        ' Throws here, not in the callback, when the remote call failed.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Decimal)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Utilities_Conversions_KilogramsToPoundsAsync(ByVal token As AuthenticationToken, ByVal kilograms As Decimal)
        ' Forwards with Nothing as userState.
        Me.Utilities_Conversions_KilogramsToPoundsAsync(token, kilograms, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Utilities_Conversions_KilogramsToPoundsAsync(ByVal token As AuthenticationToken, ByVal kilograms As Decimal, ByVal userState As Object)
        ' Assigned only while the field is still Nothing, so repeated calls reuse one delegate.
        If (Me.Utilities_Conversions_KilogramsToPoundsOperationCompleted Is Nothing) Then
            Me.Utilities_Conversions_KilogramsToPoundsOperationCompleted = AddressOf Me.OnUtilities_Conversions_KilogramsToPoundsOperationCompleted
        End If
        ' Starts the call and returns. The result arrives through the KilogramsToPoundsCompleted
        ' event.
        Me.InvokeAsync("Utilities_Conversions_KilogramsToPounds", New Object() {token, kilograms}, Me.Utilities_Conversions_KilogramsToPoundsOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Runs once per finished event-based call, whether it succeeded, failed or was cancelled.
    ''' </summary>
    Private Sub OnUtilities_Conversions_KilogramsToPoundsOperationCompleted(ByVal arg As Object)
        ' Skips building event args when no handler is attached.
        If (Not (Me.Utilities_Conversions_KilogramsToPoundsCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Utilities_Conversions_KilogramsToPoundsCompleted(Me, New Utilities_Conversions_KilogramsToPoundsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Utilities_Conversions_Deci"& _ 
        "malPoundsToOunces", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Utilities_Conversions_DecimalPoundsToOunces(ByRef token As AuthenticationToken, ByVal pounds As Decimal) As Integer
        ' This operation sends a Decimal but reads an Integer back, so the reply's return element
        ' is handled as an integer, not a decimal.
        Dim results() As Object = Me.Invoke("Utilities_Conversions_DecimalPoundsToOunces", New Object() {token, pounds})
        token = CType(results(1),AuthenticationToken)
        ' CType unboxes the Integer deserialized from the reply. For a return element of 20, this
        ' yields 20. The declared return type shapes how the reply is read, so changing it changes
        ' what XML the proxy expects.
        Return CType(results(0),Integer)
    End Function
    
    '''<remarks/>
    Public Function BeginUtilities_Conversions_DecimalPoundsToOunces(ByVal token As AuthenticationToken, ByVal pounds As Decimal, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Same request array as the blocking call, so both paths send identical XML.
        Return Me.BeginInvoke("Utilities_Conversions_DecimalPoundsToOunces", New Object() {token, pounds}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndUtilities_Conversions_DecimalPoundsToOunces(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Integer
        ' The End call must also expect an Integer, matching the blocking method's return type.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        ' Unboxes the Integer return value from slot 0.
        Return CType(results(0),Integer)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Utilities_Conversions_DecimalPoundsToOuncesAsync(ByVal token As AuthenticationToken, ByVal pounds As Decimal)
        ' Forwards with Nothing as userState.
        Me.Utilities_Conversions_DecimalPoundsToOuncesAsync(token, pounds, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Utilities_Conversions_DecimalPoundsToOuncesAsync(ByVal token As AuthenticationToken, ByVal pounds As Decimal, ByVal userState As Object)
        ' Creates the completion delegate the first time only.
        If (Me.Utilities_Conversions_DecimalPoundsToOuncesOperationCompleted Is Nothing) Then
            Me.Utilities_Conversions_DecimalPoundsToOuncesOperationCompleted = AddressOf Me.OnUtilities_Conversions_DecimalPoundsToOuncesOperationCompleted
        End If
        ' Returns at once. The result reaches subscribers through DecimalPoundsToOuncesCompleted.
        Me.InvokeAsync("Utilities_Conversions_DecimalPoundsToOunces", New Object() {token, pounds}, Me.Utilities_Conversions_DecimalPoundsToOuncesOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Converts the base class's completion data into the operation's typed args.
    ''' </summary>
    Private Sub OnUtilities_Conversions_DecimalPoundsToOuncesOperationCompleted(ByVal arg As Object)
        If (Not (Me.Utilities_Conversions_DecimalPoundsToOuncesCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The typed args receive the Integer-bearing result array together with any error or
            ' cancellation flag.
            RaiseEvent Utilities_Conversions_DecimalPoundsToOuncesCompleted(Me, New Utilities_Conversions_DecimalPoundsToOuncesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Utilities_CreditCardValida"& _ 
        "tor_CleanCardNumber", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Utilities_CreditCardValidator_CleanCardNumber(ByRef token As AuthenticationToken, ByVal rawCardNumber As String) As String
        ' rawCardNumber travels as a string element in the request body exactly as the caller
        ' passes it. No cleaning or checking happens on this side.
        Dim results() As Object = Me.Invoke("Utilities_CreditCardValidator_CleanCardNumber", New Object() {token, rawCardNumber})
        token = CType(results(1),AuthenticationToken)
        ' The cleaned string comes back as the deserialized return element, so the cast does no
        ' conversion.
        Return CType(results(0),String)
    End Function
    
    '''<remarks/>
    Public Function BeginUtilities_CreditCardValidator_CleanCardNumber(ByVal token As AuthenticationToken, ByVal rawCardNumber As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Same two-element request array as the blocking call.
        Return Me.BeginInvoke("Utilities_CreditCardValidator_CleanCardNumber", New Object() {token, rawCardNumber}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndUtilities_CreditCardValidator_CleanCardNumber(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As String
        ' Throws on a failed call before token or the result is read.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        ' Returns the string from slot 0 after the token has been updated.
        Return CType(results(0),String)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Utilities_CreditCardValidator_CleanCardNumberAsync(ByVal token As AuthenticationToken, ByVal rawCardNumber As String)
        ' Forwards with Nothing as userState.
        Me.Utilities_CreditCardValidator_CleanCardNumberAsync(token, rawCardNumber, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Utilities_CreditCardValidator_CleanCardNumberAsync(ByVal token As AuthenticationToken, ByVal rawCardNumber As String, ByVal userState As Object)
        ' The delegate field is created once and reused by later calls.
        If (Me.Utilities_CreditCardValidator_CleanCardNumberOperationCompleted Is Nothing) Then
            Me.Utilities_CreditCardValidator_CleanCardNumberOperationCompleted = AddressOf Me.OnUtilities_CreditCardValidator_CleanCardNumberOperationCompleted
        End If
        ' The raw card number is placed in the request array here and sent without local
        ' processing.
        Me.InvokeAsync("Utilities_CreditCardValidator_CleanCardNumber", New Object() {token, rawCardNumber}, Me.Utilities_CreditCardValidator_CleanCardNumberOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Completion callback that the base class invokes for this operation.
    ''' </summary>
    Private Sub OnUtilities_CreditCardValidator_CleanCardNumberOperationCompleted(ByVal arg As Object)
        If (Not (Me.Utilities_CreditCardValidator_CleanCardNumberCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The typed args hold the reply array, so a handler reads the cleaned string from
            ' there.
            RaiseEvent Utilities_CreditCardValidator_CleanCardNumberCompleted(Me, New Utilities_CreditCardValidator_CleanCardNumberCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Utilities_CreditCardValida"& _ 
        "tor_ValidateCard", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Utilities_CreditCardValidator_ValidateCard(ByRef token As AuthenticationToken, ByVal instance As CreditCardValidator, ByVal rawCardNumber As String, ByVal cardType As String) As Boolean
        ' Four values go out in signature order: token, the serialized CreditCardValidator
        ' instance, the card number and the card type. The base class pairs array entries with
        ' parameters by position, so reordering either side breaks the request.
        Dim results() As Object = Me.Invoke("Utilities_CreditCardValidator_ValidateCard", New Object() {token, instance, rawCardNumber, cardType})
        ' token is the only ByRef parameter, so the reply holds just the Boolean and the token.
        ' Any change the server makes to instance is not sent back, and the caller's object stays
        ' as it was.
        token = CType(results(1),AuthenticationToken)
        ' CType converts the boxed Boolean that the server returned as its validation result.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginUtilities_CreditCardValidator_ValidateCard(ByVal token As AuthenticationToken, ByVal instance As CreditCardValidator, ByVal rawCardNumber As String, ByVal cardType As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' instance goes out in serialized form, so only its serializable state reaches the server.
        Return Me.BeginInvoke("Utilities_CreditCardValidator_ValidateCard", New Object() {token, instance, rawCardNumber, cardType}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndUtilities_CreditCardValidator_ValidateCard(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' Waits for the reply if needed and throws if the call failed.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        ' The array again holds only the Boolean and the token, not an updated instance.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Utilities_CreditCardValidator_ValidateCardAsync(ByVal token As AuthenticationToken, ByVal instance As CreditCardValidator, ByVal rawCardNumber As String, ByVal cardType As String)
        ' Forwards with Nothing as userState.
        Me.Utilities_CreditCardValidator_ValidateCardAsync(token, instance, rawCardNumber, cardType, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Utilities_CreditCardValidator_ValidateCardAsync(ByVal token As AuthenticationToken, ByVal instance As CreditCardValidator, ByVal rawCardNumber As String, ByVal cardType As String, ByVal userState As Object)
        ' The shared delegate is created on the first call only.
        If (Me.Utilities_CreditCardValidator_ValidateCardOperationCompleted Is Nothing) Then
            Me.Utilities_CreditCardValidator_ValidateCardOperationCompleted = AddressOf Me.OnUtilities_CreditCardValidator_ValidateCardOperationCompleted
        End If
        ' Sends the same four values as the blocking call and returns at once.
        Me.InvokeAsync("Utilities_CreditCardValidator_ValidateCard", New Object() {token, instance, rawCardNumber, cardType}, Me.Utilities_CreditCardValidator_ValidateCardOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Runs when the event-based validation finishes.
    ''' </summary>
    Private Sub OnUtilities_CreditCardValidator_ValidateCardOperationCompleted(ByVal arg As Object)
        If (Not (Me.Utilities_CreditCardValidator_ValidateCardCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The Boolean outcome reaches handlers inside the typed args, together with any error.
            RaiseEvent Utilities_CreditCardValidator_ValidateCardCompleted(Me, New Utilities_CreditCardValidator_ValidateCardCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Utilities_DateHelpers_Mont"& _ 
        "hToString", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Utilities_DateHelpers_MonthToString(ByRef token As AuthenticationToken, ByVal m As Integer) As String
        ' m is sent as any Integer. Nothing here limits it to a month range, so values such as 0
        ' or 13 reach the server, and its reply decides the result.
        Dim results() As Object = Me.Invoke("Utilities_DateHelpers_MonthToString", New Object() {token, m})
        token = CType(results(1),AuthenticationToken)
        ' The cast returns the month text from the reply.
        Return CType(results(0),String)
    End Function
    
    '''<remarks/>
    Public Function BeginUtilities_DateHelpers_MonthToString(ByVal token As AuthenticationToken, ByVal m As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Same request array as the blocking call.
        Return Me.BeginInvoke("Utilities_DateHelpers_MonthToString", New Object() {token, m}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndUtilities_DateHelpers_MonthToString(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As String
        ' Throws on failure before the token is touched.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        ' Returns the string from slot 0.
        Return CType(results(0),String)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Utilities_DateHelpers_MonthToStringAsync(ByVal token As AuthenticationToken, ByVal m As Integer)
        ' Forwards with Nothing as userState.
        Me.Utilities_DateHelpers_MonthToStringAsync(token, m, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Utilities_DateHelpers_MonthToStringAsync(ByVal token As AuthenticationToken, ByVal m As Integer, ByVal userState As Object)
        ' Reuses the delegate once it has been created.
        If (Me.Utilities_DateHelpers_MonthToStringOperationCompleted Is Nothing) Then
            Me.Utilities_DateHelpers_MonthToStringOperationCompleted = AddressOf Me.OnUtilities_DateHelpers_MonthToStringOperationCompleted
        End If
        ' Starts the call and returns. The text arrives through MonthToStringCompleted.
        Me.InvokeAsync("Utilities_DateHelpers_MonthToString", New Object() {token, m}, Me.Utilities_DateHelpers_MonthToStringOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Completion callback for MonthToString.
    ''' </summary>
    Private Sub OnUtilities_DateHelpers_MonthToStringOperationCompleted(ByVal arg As Object)
        If (Not (Me.Utilities_DateHelpers_MonthToStringCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Passes the reply, error, cancellation flag and userState to the typed args.
            RaiseEvent Utilities_DateHelpers_MonthToStringCompleted(Me, New Utilities_DateHelpers_MonthToStringCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Utilities_DateHelpers_BVSh"& _ 
        "ortDate", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Utilities_DateHelpers_BVShortDate(ByRef token As AuthenticationToken, ByVal d As Date) As String
        ' d is serialized as an XML dateTime, so its time of day goes over the wire along with the
        ' date. The server builds the short date string from what it receives.
        Dim results() As Object = Me.Invoke("Utilities_DateHelpers_BVShortDate", New Object() {token, d})
        token = CType(results(1),AuthenticationToken)
        ' The formatted date comes back as a string in slot 0.
        Return CType(results(0),String)
    End Function
    
    '''<remarks/>
    Public Function BeginUtilities_DateHelpers_BVShortDate(ByVal token As AuthenticationToken, ByVal d As Date, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Same request array as the blocking call, so the server formats the same Date value.
        Return Me.BeginInvoke("Utilities_DateHelpers_BVShortDate", New Object() {token, d}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndUtilities_DateHelpers_BVShortDate(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As String
        ' Must be given the IAsyncResult from BeginUtilities_DateHelpers_BVShortDate.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        ' Returns the formatted string after the token has been updated.
        Return CType(results(0),String)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Utilities_DateHelpers_BVShortDateAsync(ByVal token As AuthenticationToken, ByVal d As Date)
        ' Forwards with Nothing as userState.
        Me.Utilities_DateHelpers_BVShortDateAsync(token, d, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Utilities_DateHelpers_BVShortDateAsync(ByVal token As AuthenticationToken, ByVal d As Date, ByVal userState As Object)
        ' Creates the completion delegate only while the field is still empty.
        If (Me.Utilities_DateHelpers_BVShortDateOperationCompleted Is Nothing) Then
            Me.Utilities_DateHelpers_BVShortDateOperationCompleted = AddressOf Me.OnUtilities_DateHelpers_BVShortDateOperationCompleted
        End If
        ' Returns at once. The formatted date reaches subscribers through BVShortDateCompleted.
        Me.InvokeAsync("Utilities_DateHelpers_BVShortDate", New Object() {token, d}, Me.Utilities_DateHelpers_BVShortDateOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Last completion callback here, with the same pattern as the others.
    ''' </summary>
    Private Sub OnUtilities_DateHelpers_BVShortDateOperationCompleted(ByVal arg As Object)
        If (Not (Me.Utilities_DateHelpers_BVShortDateCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The typed args carry the reply array, from which a handler reads the string result.
            RaiseEvent Utilities_DateHelpers_BVShortDateCompleted(Me, New Utilities_DateHelpers_BVShortDateCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
End Class
