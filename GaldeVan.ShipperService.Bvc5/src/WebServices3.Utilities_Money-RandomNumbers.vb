' Client-side proxy methods that send money, password and random-integer requests to a SOAP web
' service and return its answers. Each operation comes in up to three calling styles: a blocking
' call through Invoke, a Begin/End pair built on IAsyncResult, and event-based Async overloads
' whose completion goes through a lazily created callback field to a Completed event. Every
' request sends an AuthenticationToken first. The blocking and End methods copy the token the
' service sends back into the caller's variable, while Begin and Async take it by value. The name
' string given to each invoke call must equal the proxy method's own name, because the base
' protocol finds that method's SOAP attributes by that name.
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
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Utilities_Money_GetDiscountAmount" _
        , RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Utilities_Money_GetDiscountAmount(ByRef token As AuthenticationToken, ByVal monetaryAmount As Decimal, ByVal amount As Decimal) As Decimal
        ' Arguments go into the array in the same order as the parameter list, token first. The
        ' base protocol matches them to the method's parameters by position and writes them as
        ' child elements of one wrapped request element, so reordering the array alone would send
        ' values under the wrong names.
        Dim results() As Object = Me.Invoke("Utilities_Money_GetDiscountAmount", New Object() {token, monetaryAmount, amount})
        ' The returned array holds the web method's return value at index 0, followed by its ByRef
        ' values. Index 1 is the token the service sent back, and assigning it updates the
        ' caller's variable because token is ByRef. If Invoke throws, this line never runs and the
        ' caller keeps its old token.
        token = CType(results(1),AuthenticationToken)
        ' Example: a response with 7.50 as its result and a refreshed token gives results =
        ' {7.50D, token}, so 7.50 is returned. The conversion is checked at run time, since Option
        ' Strict is off.
        Return CType(results(0),Decimal)
    End Function
    
    '''<remarks/>
    Public Function BeginUtilities_Money_GetDiscountAmount(ByVal token As AuthenticationToken, ByVal monetaryAmount As Decimal, ByVal amount As Decimal, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Starts the same request without blocking. Token is ByVal here, so the refreshed token
        ' can only be read back through the matching End method. asyncState comes back unchanged
        ' through the returned IAsyncResult.
        Return Me.BeginInvoke("Utilities_Money_GetDiscountAmount", New Object() {token, monetaryAmount, amount}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndUtilities_Money_GetDiscountAmount(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Decimal
        ' EndInvoke waits for the operation started by the Begin method if it has not finished,
        ' and throws any failure the exchange hit. asyncResult must be the value that Begin
        ' returned.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        ' Same layout as the blocking call: index 1 is the returned token, written into the
        ' caller's ByRef variable.
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Decimal)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Utilities_Money_GetDiscountAmountAsync(ByVal token As AuthenticationToken, ByVal monetaryAmount As Decimal, ByVal amount As Decimal)
        ' Forwards Nothing as userState, so Completed handlers get no state of their own to tell
        ' calls of this operation apart.
        Me.Utilities_Money_GetDiscountAmountAsync(token, monetaryAmount, amount, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Utilities_Money_GetDiscountAmountAsync(ByVal token As AuthenticationToken, ByVal monetaryAmount As Decimal, ByVal amount As Decimal, ByVal userState As Object)
        ' The completion delegate is built on first use and cached in this field, so later calls
        ' reuse one delegate instead of creating a new one each time.
        If (Me.Utilities_Money_GetDiscountAmountOperationCompleted Is Nothing) Then
            Me.Utilities_Money_GetDiscountAmountOperationCompleted = AddressOf Me.OnUtilities_Money_GetDiscountAmountOperationCompleted
        End If
        ' InvokeAsync returns at once. When the exchange ends, the cached delegate is called with
        ' InvokeCompletedEventArgs, on the synchronization context captured at this call where one
        ' exists, such as a UI thread.
        Me.InvokeAsync("Utilities_Money_GetDiscountAmount", New Object() {token, monetaryAmount, amount}, Me.Utilities_Money_GetDiscountAmountOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Turns the raw completion object into this operation's Completed event. It is reached only
    ''' through the delegate cached by the Async overload.
    ''' </summary>
    Private Sub OnUtilities_Money_GetDiscountAmountOperationCompleted(ByVal arg As Object)
        ' With no subscriber, the result, any error and the returned token are all dropped without
        ' notice.
        If (Not (Me.Utilities_Money_GetDiscountAmountCompletedEvent) Is Nothing) Then
            ' The base protocol calls this delegate with InvokeCompletedEventArgs, so the cast
            ' holds for calls started by the Async overload.
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Results is the same two-slot array as in the blocking call, return value first and
            ' token second. Error, Cancelled and UserState are copied across so handlers can check
            ' for failure before reading a result.
            RaiseEvent Utilities_Money_GetDiscountAmountCompleted(Me, New Utilities_Money_GetDiscountAmountCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Utilities_Money_ApplyDis" & _
        "countAmount", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Utilities_Money_ApplyDiscountAmount(ByRef token As AuthenticationToken, ByVal monetaryAmount As Decimal, ByVal discountAmount As Decimal) As Decimal
        ' Same request shape as the discount lookup, but the second Decimal goes out as
        ' discountAmount. The proxy does no arithmetic, so the returned amount is whatever the
        ' service computes.
        Dim results() As Object = Me.Invoke("Utilities_Money_ApplyDiscountAmount", New Object() {token, monetaryAmount, discountAmount})
        ' Index 1 exists only because token is ByRef in the web method's signature.
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Decimal)
    End Function
    
    '''<remarks/>
    Public Function BeginUtilities_Money_ApplyDiscountAmount(ByVal token As AuthenticationToken, ByVal monetaryAmount As Decimal, ByVal discountAmount As Decimal, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Each Begin call builds a new argument array, so it does not share state with other calls
        ' that are still running on this proxy.
        Return Me.BeginInvoke("Utilities_Money_ApplyDiscountAmount", New Object() {token, monetaryAmount, discountAmount}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndUtilities_Money_ApplyDiscountAmount(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Decimal
        Dim results() As Object = Me.EndInvoke(asyncResult)
        ' The token is refreshed only when End is called, not when the callback fires.
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Decimal)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Utilities_Money_ApplyDiscountAmountAsync(ByVal token As AuthenticationToken, ByVal monetaryAmount As Decimal, ByVal discountAmount As Decimal)
        ' Convenience overload with no caller state.
        Me.Utilities_Money_ApplyDiscountAmountAsync(token, monetaryAmount, discountAmount, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Utilities_Money_ApplyDiscountAmountAsync(ByVal token As AuthenticationToken, ByVal monetaryAmount As Decimal, ByVal discountAmount As Decimal, ByVal userState As Object)
        ' Lazily creates this operation's own completion delegate, separate from the other
        ' operations' delegates.
        If (Me.Utilities_Money_ApplyDiscountAmountOperationCompleted Is Nothing) Then
            Me.Utilities_Money_ApplyDiscountAmountOperationCompleted = AddressOf Me.OnUtilities_Money_ApplyDiscountAmountOperationCompleted
        End If
        ' The cached delegate receives the completion and raises the ApplyDiscountAmount event.
        Me.InvokeAsync("Utilities_Money_ApplyDiscountAmount", New Object() {token, monetaryAmount, discountAmount}, Me.Utilities_Money_ApplyDiscountAmountOperationCompleted, userState)
    End Sub
    
    Private Sub OnUtilities_Money_ApplyDiscountAmountOperationCompleted(ByVal arg As Object)
        ' Without a subscriber, the completed result is discarded.
        If (Not (Me.Utilities_Money_ApplyDiscountAmountCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Handlers should check Error and Cancelled on the event args before reading the
            ' Decimal result.
            RaiseEvent Utilities_Money_ApplyDiscountAmountCompleted(Me, New Utilities_Money_ApplyDiscountAmountCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Utilities_Money_ApplyInc" & _
        "reasedAmount", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Utilities_Money_ApplyIncreasedAmount(ByRef token As AuthenticationToken, ByVal monetaryAmount As Decimal, ByVal increaseAmount As Decimal) As Decimal
        ' Sends increaseAmount in the slot where the discount calls send their second amount. Both
        ' amounts travel as Decimal, so a value such as 19.99 keeps its exact decimal digits in
        ' the request.
        Dim results() As Object = Me.Invoke("Utilities_Money_ApplyIncreasedAmount", New Object() {token, monetaryAmount, increaseAmount})
        token = CType(results(1),AuthenticationToken)
        ' Returns the service's adjusted amount from index 0. The token from index 1 has already
        ' been stored in the caller's variable.
        Return CType(results(0),Decimal)
    End Function
    
    '''<remarks/>
    Public Function BeginUtilities_Money_ApplyIncreasedAmount(ByVal token As AuthenticationToken, ByVal monetaryAmount As Decimal, ByVal increaseAmount As Decimal, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' The refreshed token reaches the caller only through
        ' EndUtilities_Money_ApplyIncreasedAmount.
        Return Me.BeginInvoke("Utilities_Money_ApplyIncreasedAmount", New Object() {token, monetaryAmount, increaseAmount}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndUtilities_Money_ApplyIncreasedAmount(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Decimal
        Dim results() As Object = Me.EndInvoke(asyncResult)
        ' Writes the returned token into the caller's ByRef variable, the same way the blocking
        ' call does.
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Decimal)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Utilities_Money_ApplyIncreasedAmountAsync(ByVal token As AuthenticationToken, ByVal monetaryAmount As Decimal, ByVal increaseAmount As Decimal)
        ' Calls the four-argument overload with Nothing as userState.
        Me.Utilities_Money_ApplyIncreasedAmountAsync(token, monetaryAmount, increaseAmount, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Utilities_Money_ApplyIncreasedAmountAsync(ByVal token As AuthenticationToken, ByVal monetaryAmount As Decimal, ByVal increaseAmount As Decimal, ByVal userState As Object)
        ' The delegate is created once per proxy instance and reused by later calls.
        If (Me.Utilities_Money_ApplyIncreasedAmountOperationCompleted Is Nothing) Then
            Me.Utilities_Money_ApplyIncreasedAmountOperationCompleted = AddressOf Me.OnUtilities_Money_ApplyIncreasedAmountOperationCompleted
        End If
        ' Completion is routed to OnUtilities_Money_ApplyIncreasedAmountOperationCompleted through
        ' the cached delegate.
        Me.InvokeAsync("Utilities_Money_ApplyIncreasedAmount", New Object() {token, monetaryAmount, increaseAmount}, Me.Utilities_Money_ApplyIncreasedAmountOperationCompleted, userState)
    End Sub
    
    Private Sub OnUtilities_Money_ApplyIncreasedAmountOperationCompleted(ByVal arg As Object)
        ' Without a subscriber, the result is dropped.
        If (Not (Me.Utilities_Money_ApplyIncreasedAmountCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Wraps the protocol's result array, error, cancel flag and user state in this
            ' operation's own event args type.
            RaiseEvent Utilities_Money_ApplyIncreasedAmountCompleted(Me, New Utilities_Money_ApplyIncreasedAmountCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Utilities_Money_FormatMo" & _
        "netaryAmountForDisplay", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Utilities_Money_FormatMonetaryAmountForDisplay(ByRef token As AuthenticationToken, ByVal monetaryAmount As Decimal) As String
        ' Only two arguments are sent, token and monetaryAmount. The proxy does no formatting of
        ' its own, so the display text is entirely the string the service returns.
        Dim results() As Object = Me.Invoke("Utilities_Money_FormatMonetaryAmountForDisplay", New Object() {token, monetaryAmount})
        token = CType(results(1),AuthenticationToken)
        ' The result at index 0 is converted from Object to String. The token has already been
        ' updated from index 1.
        Return CType(results(0),String)
    End Function
    
    '''<remarks/>
    Public Function BeginUtilities_Money_FormatMonetaryAmountForDisplay(ByVal token As AuthenticationToken, ByVal monetaryAmount As Decimal, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Begin takes no formatting options, only the amount. Collect the string with the matching
        ' End method.
        Return Me.BeginInvoke("Utilities_Money_FormatMonetaryAmountForDisplay", New Object() {token, monetaryAmount}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndUtilities_Money_FormatMonetaryAmountForDisplay(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As String
        Dim results() As Object = Me.EndInvoke(asyncResult)
        ' Updates the caller's token from the second slot of the response.
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),String)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Utilities_Money_FormatMonetaryAmountForDisplayAsync(ByVal token As AuthenticationToken, ByVal monetaryAmount As Decimal)
        ' Calls the overload below with Nothing as userState.
        Me.Utilities_Money_FormatMonetaryAmountForDisplayAsync(token, monetaryAmount, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Utilities_Money_FormatMonetaryAmountForDisplayAsync(ByVal token As AuthenticationToken, ByVal monetaryAmount As Decimal, ByVal userState As Object)
        ' The completion delegate is cached for reuse across calls.
        If (Me.Utilities_Money_FormatMonetaryAmountForDisplayOperationCompleted Is Nothing) Then
            Me.Utilities_Money_FormatMonetaryAmountForDisplayOperationCompleted = AddressOf Me.OnUtilities_Money_FormatMonetaryAmountForDisplayOperationCompleted
        End If
        ' Sends the token and amount. The string result arrives later through the Completed event.
        Me.InvokeAsync("Utilities_Money_FormatMonetaryAmountForDisplay", New Object() {token, monetaryAmount}, Me.Utilities_Money_FormatMonetaryAmountForDisplayOperationCompleted, userState)
    End Sub
    
    Private Sub OnUtilities_Money_FormatMonetaryAmountForDisplayOperationCompleted(ByVal arg As Object)
        ' Without a subscriber, the formatted text is discarded.
        If (Not (Me.Utilities_Money_FormatMonetaryAmountForDisplayCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The event args carry the same result array, so the string sits at index 0 and the
            ' returned token at index 1.
            RaiseEvent Utilities_Money_FormatMonetaryAmountForDisplayCompleted(Me, New Utilities_Money_FormatMonetaryAmountForDisplayCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Utilities_PasswordGenera" & _
        "tor_GeneratePassword", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Utilities_PasswordGenerator_GeneratePassword(ByRef token As AuthenticationToken) As String
        ' The token is the only argument. Each call makes a new request to the service, and the
        ' proxy keeps no copy of any password returned.
        Dim results() As Object = Me.Invoke("Utilities_PasswordGenerator_GeneratePassword", New Object() {token})
        token = CType(results(1),AuthenticationToken)
        ' The generated password is returned as the String at index 0.
        Return CType(results(0),String)
    End Function
    
    '''<remarks/>
    Public Function BeginUtilities_PasswordGenerator_GeneratePassword(ByVal token As AuthenticationToken, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Only the token is sent. The password is collected by
        ' EndUtilities_PasswordGenerator_GeneratePassword.
        Return Me.BeginInvoke("Utilities_PasswordGenerator_GeneratePassword", New Object() {token}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndUtilities_PasswordGenerator_GeneratePassword(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As String
        Dim results() As Object = Me.EndInvoke(asyncResult)
        ' The token sent back in slot 1 replaces the caller's token.
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),String)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Utilities_PasswordGenerator_GeneratePasswordAsync(ByVal token As AuthenticationToken)
        ' Calls the overload below with Nothing as userState.
        Me.Utilities_PasswordGenerator_GeneratePasswordAsync(token, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Utilities_PasswordGenerator_GeneratePasswordAsync(ByVal token As AuthenticationToken, ByVal userState As Object)
        ' The completion delegate is created only on the first Async call.
        If (Me.Utilities_PasswordGenerator_GeneratePasswordOperationCompleted Is Nothing) Then
            Me.Utilities_PasswordGenerator_GeneratePasswordOperationCompleted = AddressOf Me.OnUtilities_PasswordGenerator_GeneratePasswordOperationCompleted
        End If
        ' The request array holds only the token.
        Me.InvokeAsync("Utilities_PasswordGenerator_GeneratePassword", New Object() {token}, Me.Utilities_PasswordGenerator_GeneratePasswordOperationCompleted, userState)
    End Sub
    
    Private Sub OnUtilities_PasswordGenerator_GeneratePasswordOperationCompleted(ByVal arg As Object)
        ' Without a subscriber, the password is discarded.
        If (Not (Me.Utilities_PasswordGenerator_GeneratePasswordCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Handlers read the password from the result array of the event args after checking
            ' Error.
            RaiseEvent Utilities_PasswordGenerator_GeneratePasswordCompleted(Me, New Utilities_PasswordGenerator_GeneratePasswordCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Utilities_RandomNumbers_R" & _
        "andomInteger", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Utilities_RandomNumbers_RandomInteger(ByRef token As AuthenticationToken, ByVal maxNumber As Integer, ByVal minNumber As Integer) As Integer
        ' maxNumber comes before minNumber in both the signature and the array. Example: for
        ' bounds 1 and 10, call with maxNumber 10 and minNumber 1, which sends {token, 10, 1}.
        ' Passing (1, 10) by position would swap the bounds.
        Dim results() As Object = Me.Invoke("Utilities_RandomNumbers_RandomInteger", New Object() {token, maxNumber, minNumber})
        token = CType(results(1),AuthenticationToken)
        ' The Integer at index 0 is the number the service chose. The proxy does not check it
        ' against the bounds.
        Return CType(results(0),Integer)
    End Function
    
    '''<remarks/>
    Public Function BeginUtilities_RandomNumbers_RandomInteger(ByVal token As AuthenticationToken, ByVal maxNumber As Integer, ByVal minNumber As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Argument order matches the blocking call: max, then min.
        Return Me.BeginInvoke("Utilities_RandomNumbers_RandomInteger", New Object() {token, maxNumber, minNumber}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndUtilities_RandomNumbers_RandomInteger(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Integer
        Dim results() As Object = Me.EndInvoke(asyncResult)
        ' Writes the returned token into the caller's variable before the integer is returned.
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Integer)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Utilities_RandomNumbers_RandomIntegerAsync(ByVal token As AuthenticationToken, ByVal maxNumber As Integer, ByVal minNumber As Integer)
        ' Calls the overload below with Nothing as userState.
        Me.Utilities_RandomNumbers_RandomIntegerAsync(token, maxNumber, minNumber, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Utilities_RandomNumbers_RandomIntegerAsync(ByVal token As AuthenticationToken, ByVal maxNumber As Integer, ByVal minNumber As Integer, ByVal userState As Object)
        ' The delegate for this operation is cached separately from the RandomIntegerRepeatable
        ' delegate.
        If (Me.Utilities_RandomNumbers_RandomIntegerOperationCompleted Is Nothing) Then
            Me.Utilities_RandomNumbers_RandomIntegerOperationCompleted = AddressOf Me.OnUtilities_RandomNumbers_RandomIntegerOperationCompleted
        End If
        ' Sends max before min, as the synchronous method does.
        Me.InvokeAsync("Utilities_RandomNumbers_RandomInteger", New Object() {token, maxNumber, minNumber}, Me.Utilities_RandomNumbers_RandomIntegerOperationCompleted, userState)
    End Sub
    
    Private Sub OnUtilities_RandomNumbers_RandomIntegerOperationCompleted(ByVal arg As Object)
        ' Without a subscriber, the generated number is dropped.
        If (Not (Me.Utilities_RandomNumbers_RandomIntegerCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The event args hold the integer at result index 0, after the Error and Cancelled
            ' checks.
            RaiseEvent Utilities_RandomNumbers_RandomIntegerCompleted(Me, New Utilities_RandomNumbers_RandomIntegerCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Utilities_RandomNumbers_R" & _
        "andomIntegerRepeatable", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Utilities_RandomNumbers_RandomIntegerRepeatable(ByRef token As AuthenticationToken, ByVal maxNumber As Integer, ByVal minNumber As Integer) As Integer
        ' The arguments are identical to RandomInteger and the request differs only by its
        ' operation name, so any repeatability comes from the service.
        Dim results() As Object = Me.Invoke("Utilities_RandomNumbers_RandomIntegerRepeatable", New Object() {token, maxNumber, minNumber})
        token = CType(results(1),AuthenticationToken)
        ' Returns the Integer at index 0 after storing the returned token.
        Return CType(results(0),Integer)
    End Function
    
    '''<remarks/>
    Public Function BeginUtilities_RandomNumbers_RandomIntegerRepeatable(ByVal token As AuthenticationToken, ByVal maxNumber As Integer, ByVal minNumber As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Same argument layout as the blocking call, with max before min.
        Return Me.BeginInvoke("Utilities_RandomNumbers_RandomIntegerRepeatable", New Object() {token, maxNumber, minNumber}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndUtilities_RandomNumbers_RandomIntegerRepeatable(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Integer
        Dim results() As Object = Me.EndInvoke(asyncResult)
        ' The returned token replaces the caller's token.
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Integer)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Utilities_RandomNumbers_RandomIntegerRepeatableAsync(ByVal token As AuthenticationToken, ByVal maxNumber As Integer, ByVal minNumber As Integer)
        ' Calls the overload below with Nothing as userState.
        Me.Utilities_RandomNumbers_RandomIntegerRepeatableAsync(token, maxNumber, minNumber, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Utilities_RandomNumbers_RandomIntegerRepeatableAsync(ByVal token As AuthenticationToken, ByVal maxNumber As Integer, ByVal minNumber As Integer, ByVal userState As Object)
        ' This operation has its own lazily created completion delegate.
        If (Me.Utilities_RandomNumbers_RandomIntegerRepeatableOperationCompleted Is Nothing) Then
            Me.Utilities_RandomNumbers_RandomIntegerRepeatableOperationCompleted = AddressOf Me.OnUtilities_RandomNumbers_RandomIntegerRepeatableOperationCompleted
        End If
        ' The request array matches the synchronous version element for element.
        Me.InvokeAsync("Utilities_RandomNumbers_RandomIntegerRepeatable", New Object() {token, maxNumber, minNumber}, Me.Utilities_RandomNumbers_RandomIntegerRepeatableOperationCompleted, userState)
    End Sub
    
    Private Sub OnUtilities_RandomNumbers_RandomIntegerRepeatableOperationCompleted(ByVal arg As Object)
        ' Without a subscriber, the result is lost.
        If (Not (Me.Utilities_RandomNumbers_RandomIntegerRepeatableCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Raises the RandomIntegerRepeatable event with the copied results, error, cancel flag
            ' and user state.
            RaiseEvent Utilities_RandomNumbers_RandomIntegerRepeatableCompleted(Me, New Utilities_RandomNumbers_RandomIntegerRepeatableCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Utilities_RandomNumbers_R" & _
        "andomInteger_WithSeed", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Utilities_RandomNumbers_RandomInteger_WithSeed(ByRef token As AuthenticationToken, ByVal maxNumber As Integer, ByVal minNumber As Integer, ByVal seed As Integer) As Integer
        ' seed is sent as a fourth argument after the two bounds. The proxy passes it through
        ' unchanged, so whatever a given seed produces is decided by the service.
        Dim results() As Object = Me.Invoke("Utilities_RandomNumbers_RandomInteger_WithSeed", New Object() {token, maxNumber, minNumber, seed})
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Integer)
    End Function
    
    '''<remarks/>
    Public Function BeginUtilities_RandomNumbers_RandomInteger_WithSeed(ByVal token As AuthenticationToken, ByVal maxNumber As Integer, ByVal minNumber As Integer, ByVal seed As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' The callback runs when the response arrives. It should call
        ' EndUtilities_RandomNumbers_RandomInteger_WithSeed to collect the integer and the token.
        Return Me.BeginInvoke("Utilities_RandomNumbers_RandomInteger_WithSeed", New Object() {token, maxNumber, minNumber, seed}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndUtilities_RandomNumbers_RandomInteger_WithSeed(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Integer
        ' Expects the IAsyncResult from the WithSeed Begin method.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        ' As in the other operations, slot 1 holds the token the service sent back, and it is
        ' written into the caller's ByRef variable.
        token = CType(results(1),AuthenticationToken)
        ' The seeded integer is returned from slot 0.
        Return CType(results(0),Integer)
    End Function
    
End Class
