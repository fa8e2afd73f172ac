' Client-side SOAP calls to a remote store service for region lookup and deletion, named site
' terms (read, create, update, delete), and Base64 and MD5 helper operations. Most operations can
' be reached three ways: a blocking call through Invoke, a Begin/End pair built on IAsyncResult,
' and an event-based Async sub that reports through a Completed event. Every request sends an
' AuthenticationToken with its arguments, and the service sends a token back. The blocking and End
' methods write that returned token into the caller's ByRef variable, so the next call uses what
' the server returned. Each operation's completion delegate lives in its own field, filled on the
' first Async call and reused afterward.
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
    Public Function BeginContent_Region_Delete(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Starts the request without blocking and returns the handle that EndContent_Region_Delete
        ' needs. The name string selects the SOAP operation whose metadata builds the message, so
        ' the argument order here (token, then bvin) must match that operation's parameters.
        Return Me.BeginInvoke("Content_Region_Delete", New Object() {token, bvin}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndContent_Region_Delete(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' EndInvoke waits for the request if it has not finished. It rethrows any failure from the
        ' call, so a SOAP fault or transport error surfaces here rather than in the Begin method.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        ' Index 1 holds the token the service returned as an out value. It replaces the caller's
        ' token, even though the Begin method took the token ByVal.
        token = CType(results(1),AuthenticationToken)
        ' Index 0 holds the operation's return value, here the service's Boolean result.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Content_Region_DeleteAsync(ByVal token As AuthenticationToken, ByVal bvin As String)
        ' Convenience overload that passes Nothing as userState, so the Completed event cannot
        ' tell this call apart from another call started the same way.
        Me.Content_Region_DeleteAsync(token, bvin, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Content_Region_DeleteAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal userState As Object)
        ' The completion delegate is created once and cached in a field, so later calls hand
        ' InvokeAsync the same delegate instead of building a new one.
        If (Me.Content_Region_DeleteOperationCompleted Is Nothing) Then
            Me.Content_Region_DeleteOperationCompleted = AddressOf Me.OnContent_Region_DeleteOperationCompleted
        End If
        ' Returns at once. When the response arrives, the base class calls the cached delegate
        ' with an InvokeCompletedEventArgs, and userState comes back with it so a Completed
        ' handler can match the result to this call.
        Me.InvokeAsync("Content_Region_Delete", New Object() {token, bvin}, Me.Content_Region_DeleteOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Runs as the InvokeAsync completion callback and turns the base class's generic arguments
    ''' into this operation's typed event.
    ''' </summary>
    Private Sub OnContent_Region_DeleteOperationCompleted(ByVal arg As Object)
        ' The event's backing field is Nothing when no handler is attached. In that case nothing
        ' is raised, and the outcome, including any error, is not reported anywhere else in this
        ' class.
        If (Not (Me.Content_Region_DeleteCompletedEvent) Is Nothing) Then
            ' The callback signature types arg as Object. The base class passes an
            ' InvokeCompletedEventArgs, which is why this cast is expected to succeed.
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Results, Error, Cancelled and UserState are copied into the typed args. Error is set
            ' when the call failed and Cancelled when it was cancelled, so a handler should check
            ' both before using the result.
            RaiseEvent Content_Region_DeleteCompleted(Me, New Content_Region_DeleteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Content_Region_FindBy"& _ 
        "Country", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Content_Region_FindByCountry(ByRef token As AuthenticationToken, ByVal CountryBvin As String) As Region()
        ' Blocks until the response arrives. A SOAP fault or transport failure is thrown from
        ' Invoke before the next line runs, so the caller's token variable keeps its old value in
        ' that case.
        Dim results() As Object = Me.Invoke("Content_Region_FindByCountry", New Object() {token, CountryBvin})
        ' The returned token overwrites the caller's ByRef variable before the regions are handed
        ' back.
        token = CType(results(1),AuthenticationToken)
        ' The response element is deserialized into a Region array. An empty list may arrive as a
        ' zero-length array, or as Nothing if the element is absent, so callers should allow for
        ' both.
        Return CType(results(0),Region())
    End Function
    
    '''<remarks/>
    Public Function BeginContent_Region_FindByCountry(ByVal token As AuthenticationToken, ByVal CountryBvin As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Takes the same arguments as the blocking call, but the token goes in ByVal. The updated
        ' token can only be obtained from EndContent_Region_FindByCountry.
        Return Me.BeginInvoke("Content_Region_FindByCountry", New Object() {token, CountryBvin}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndContent_Region_FindByCountry(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Region()
        ' Must receive the IAsyncResult returned by the matching Begin call on this instance. Any
        ' failure recorded during the request is thrown here.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        ' Same write-back as the blocking call: the server's token replaces the caller's variable.
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Region())
    End Function
    
    '''<remarks/>
    Public Overloads Sub Content_Region_FindByCountryAsync(ByVal token As AuthenticationToken, ByVal CountryBvin As String)
        ' Forwards with Nothing as userState.
        Me.Content_Region_FindByCountryAsync(token, CountryBvin, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Content_Region_FindByCountryAsync(ByVal token As AuthenticationToken, ByVal CountryBvin As String, ByVal userState As Object)
        ' Each operation has its own delegate field and its own Completed event, so caching one
        ' does not affect the others.
        If (Me.Content_Region_FindByCountryOperationCompleted Is Nothing) Then
            Me.Content_Region_FindByCountryOperationCompleted = AddressOf Me.OnContent_Region_FindByCountryOperationCompleted
        End If
        ' The token passed here is never updated in place. The returned token and the regions are
        ' only available through invokeArgs.Results inside the Completed event args.
        Me.InvokeAsync("Content_Region_FindByCountry", New Object() {token, CountryBvin}, Me.Content_Region_FindByCountryOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' The base class invokes this through the synchronization context captured when InvokeAsync
    ''' was called, so in UI code the event is raised on the thread that started the call.
    ''' </summary>
    Private Sub OnContent_Region_FindByCountryOperationCompleted(ByVal arg As Object)
        ' Skips building the event args entirely when nobody is listening.
        If (Not (Me.Content_Region_FindByCountryCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Content_Region_FindByCountryCompleted(Me, New Content_Region_FindByCountryCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Content_SiteTerms_GetT"& _ 
        "erm", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Content_SiteTerms_GetTerm(ByRef token As AuthenticationToken, ByVal termName As String) As String
        ' termName is sent as is. How an unknown term or a term name of Nothing is handled is
        ' decided by the service, and its answer comes back as the string result.
        Dim results() As Object = Me.Invoke("Content_SiteTerms_GetTerm", New Object() {token, termName})
        ' Index 1 is the returned token. Because of the cast, a response that does not carry an
        ' AuthenticationToken there fails here.
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),String)
    End Function
    
    '''<remarks/>
    Public Function BeginContent_SiteTerms_GetTerm(ByVal token As AuthenticationToken, ByVal termName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Token and termName go into the array in the same order as the blocking call's
        ' parameters, which is the order the request message is built in.
        Return Me.BeginInvoke("Content_SiteTerms_GetTerm", New Object() {token, termName}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndContent_SiteTerms_GetTerm(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As String
        ' Rethrows any failure from the request, then stores the returned token and returns the
        ' term string from index 0.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),String)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Content_SiteTerms_GetTermAsync(ByVal token As AuthenticationToken, ByVal termName As String)
        ' Forwards with Nothing as userState.
        Me.Content_SiteTerms_GetTermAsync(token, termName, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Content_SiteTerms_GetTermAsync(ByVal token As AuthenticationToken, ByVal termName As String, ByVal userState As Object)
        ' Creates the GetTerm completion delegate on first use only.
        If (Me.Content_SiteTerms_GetTermOperationCompleted Is Nothing) Then
            Me.Content_SiteTerms_GetTermOperationCompleted = AddressOf Me.OnContent_SiteTerms_GetTermOperationCompleted
        End If
        ' The returned term string reaches the caller only through the Completed event args, not
        ' through a return value.
        Me.InvokeAsync("Content_SiteTerms_GetTerm", New Object() {token, termName}, Me.Content_SiteTerms_GetTermOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Completion callback for GetTerm. It works like the other handlers, with its own event and
    ''' its own args type.
    ''' </summary>
    Private Sub OnContent_SiteTerms_GetTermOperationCompleted(ByVal arg As Object)
        If (Not (Me.Content_SiteTerms_GetTermCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The typed args wrap the raw Results array, which holds the term string and the
            ' returned token.
            RaiseEvent Content_SiteTerms_GetTermCompleted(Me, New Content_SiteTerms_GetTermCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Content_SiteTerms_Crea"& _ 
        "teNewTerm", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Content_SiteTerms_CreateNewTerm(ByRef token As AuthenticationToken, ByVal termName As String, ByVal termValue As String) As Boolean
        ' Three arguments go into this array. Their order (token, termName, termValue) must stay
        ' aligned with the parameter order, because the message elements are filled by position.
        Dim results() As Object = Me.Invoke("Content_SiteTerms_CreateNewTerm", New Object() {token, termName, termValue})
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginContent_SiteTerms_CreateNewTerm(ByVal token As AuthenticationToken, ByVal termName As String, ByVal termValue As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Same three arguments in the same order as the blocking CreateNewTerm, followed by the
        ' callback and state for the IAsyncResult pattern.
        Return Me.BeginInvoke("Content_SiteTerms_CreateNewTerm", New Object() {token, termName, termValue}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndContent_SiteTerms_CreateNewTerm(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' The Boolean at index 0 is the service's success flag. An exception thrown by EndInvoke
        ' is a separate way of reporting failure from a False result.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Content_SiteTerms_CreateNewTermAsync(ByVal token As AuthenticationToken, ByVal termName As String, ByVal termValue As String)
        ' Forwards with Nothing as userState.
        Me.Content_SiteTerms_CreateNewTermAsync(token, termName, termValue, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Content_SiteTerms_CreateNewTermAsync(ByVal token As AuthenticationToken, ByVal termName As String, ByVal termValue As String, ByVal userState As Object)
        ' Creates the CreateNewTerm completion delegate on first use only.
        If (Me.Content_SiteTerms_CreateNewTermOperationCompleted Is Nothing) Then
            Me.Content_SiteTerms_CreateNewTermOperationCompleted = AddressOf Me.OnContent_SiteTerms_CreateNewTermOperationCompleted
        End If
        ' Arguments are listed in the same order as the blocking call, and userState is passed
        ' through untouched to the Completed event.
        Me.InvokeAsync("Content_SiteTerms_CreateNewTerm", New Object() {token, termName, termValue}, Me.Content_SiteTerms_CreateNewTermOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Completion callback for CreateNewTerm. It raises the typed event only when a handler is
    ''' attached.
    ''' </summary>
    Private Sub OnContent_SiteTerms_CreateNewTermOperationCompleted(ByVal arg As Object)
        If (Not (Me.Content_SiteTerms_CreateNewTermCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Content_SiteTerms_CreateNewTermCompleted(Me, New Content_SiteTerms_CreateNewTermCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Content_SiteTerms_Upda"& _ 
        "teTerm", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Content_SiteTerms_UpdateTerm(ByRef token As AuthenticationToken, ByVal termName As String, ByVal termValue As String) As Boolean
        ' Same shape as CreateNewTerm. Whether updating a term that does not exist fails or
        ' creates it is up to the service, and the outcome is reported only through the Boolean.
        Dim results() As Object = Me.Invoke("Content_SiteTerms_UpdateTerm", New Object() {token, termName, termValue})
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginContent_SiteTerms_UpdateTerm(ByVal token As AuthenticationToken, ByVal termName As String, ByVal termValue As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Starts UpdateTerm asynchronously. The returned token is only available from
        ' EndContent_SiteTerms_UpdateTerm.
        Return Me.BeginInvoke("Content_SiteTerms_UpdateTerm", New Object() {token, termName, termValue}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndContent_SiteTerms_UpdateTerm(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' Rethrows any failure from the request, then stores the returned token and returns the
        ' success flag.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Content_SiteTerms_UpdateTermAsync(ByVal token As AuthenticationToken, ByVal termName As String, ByVal termValue As String)
        ' Forwards with Nothing as userState.
        Me.Content_SiteTerms_UpdateTermAsync(token, termName, termValue, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Content_SiteTerms_UpdateTermAsync(ByVal token As AuthenticationToken, ByVal termName As String, ByVal termValue As String, ByVal userState As Object)
        ' Creates the UpdateTerm completion delegate on first use only.
        If (Me.Content_SiteTerms_UpdateTermOperationCompleted Is Nothing) Then
            Me.Content_SiteTerms_UpdateTermOperationCompleted = AddressOf Me.OnContent_SiteTerms_UpdateTermOperationCompleted
        End If
        Me.InvokeAsync("Content_SiteTerms_UpdateTerm", New Object() {token, termName, termValue}, Me.Content_SiteTerms_UpdateTermOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Completion callback for UpdateTerm. It raises the typed event only when a handler is
    ''' attached.
    ''' </summary>
    Private Sub OnContent_SiteTerms_UpdateTermOperationCompleted(ByVal arg As Object)
        If (Not (Me.Content_SiteTerms_UpdateTermCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Content_SiteTerms_UpdateTermCompleted(Me, New Content_SiteTerms_UpdateTermCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Content_SiteTerms_Dele"& _ 
        "teTerm", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Content_SiteTerms_DeleteTerm(ByRef token As AuthenticationToken, ByVal termName As String) As Boolean
        ' Deletes by term name only. A False result and a thrown exception are the two separate
        ' ways a failure is reported.
        Dim results() As Object = Me.Invoke("Content_SiteTerms_DeleteTerm", New Object() {token, termName})
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginContent_SiteTerms_DeleteTerm(ByVal token As AuthenticationToken, ByVal termName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Starts DeleteTerm asynchronously, with token then termName in the argument array.
        Return Me.BeginInvoke("Content_SiteTerms_DeleteTerm", New Object() {token, termName}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndContent_SiteTerms_DeleteTerm(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' Rethrows any failure from the request, then stores the returned token and returns the
        ' success flag.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Content_SiteTerms_DeleteTermAsync(ByVal token As AuthenticationToken, ByVal termName As String)
        ' Forwards with Nothing as userState.
        Me.Content_SiteTerms_DeleteTermAsync(token, termName, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Content_SiteTerms_DeleteTermAsync(ByVal token As AuthenticationToken, ByVal termName As String, ByVal userState As Object)
        ' Creates the DeleteTerm completion delegate on first use only.
        If (Me.Content_SiteTerms_DeleteTermOperationCompleted Is Nothing) Then
            Me.Content_SiteTerms_DeleteTermOperationCompleted = AddressOf Me.OnContent_SiteTerms_DeleteTermOperationCompleted
        End If
        Me.InvokeAsync("Content_SiteTerms_DeleteTerm", New Object() {token, termName}, Me.Content_SiteTerms_DeleteTermOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Completion callback for DeleteTerm. It raises the typed event only when a handler is
    ''' attached.
    ''' </summary>
    Private Sub OnContent_SiteTerms_DeleteTermOperationCompleted(ByVal arg As Object)
        If (Not (Me.Content_SiteTerms_DeleteTermCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Content_SiteTerms_DeleteTermCompleted(Me, New Content_SiteTerms_DeleteTermCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Utilities_Cryptography_"& _ 
        "Base64_ConvertToBase64", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Utilities_Cryptography_Base64_ConvertToBase64(ByRef token As AuthenticationToken, <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> ByVal inputBytes() As Byte) As String
        ' The base64Binary attribute on inputBytes makes the serializer write the array as Base64
        ' text in the request. For example, the bytes 1, 2, 3 travel as AQID. The string returned
        ' is whatever the service produces from those bytes.
        Dim results() As Object = Me.Invoke("Utilities_Cryptography_Base64_ConvertToBase64", New Object() {token, inputBytes})
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),String)
    End Function
    
    '''<remarks/>
    Public Function BeginUtilities_Cryptography_Base64_ConvertToBase64(ByVal token As AuthenticationToken, ByVal inputBytes() As Byte, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' This overload has no serialization attribute on inputBytes. The name string selects the
        ' operation whose parameter attributes govern the encoding, so the bytes are still sent as
        ' base64Binary.
        Return Me.BeginInvoke("Utilities_Cryptography_Base64_ConvertToBase64", New Object() {token, inputBytes}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndUtilities_Cryptography_Base64_ConvertToBase64(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As String
        ' Rethrows any failure from the request, then stores the returned token and returns the
        ' service's string from index 0.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),String)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Utilities_Cryptography_Base64_ConvertToBase64Async(ByVal token As AuthenticationToken, ByVal inputBytes() As Byte)
        ' Forwards with Nothing as userState.
        Me.Utilities_Cryptography_Base64_ConvertToBase64Async(token, inputBytes, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Utilities_Cryptography_Base64_ConvertToBase64Async(ByVal token As AuthenticationToken, ByVal inputBytes() As Byte, ByVal userState As Object)
        ' Creates the ConvertToBase64 completion delegate on first use only.
        If (Me.Utilities_Cryptography_Base64_ConvertToBase64OperationCompleted Is Nothing) Then
            Me.Utilities_Cryptography_Base64_ConvertToBase64OperationCompleted = AddressOf Me.OnUtilities_Cryptography_Base64_ConvertToBase64OperationCompleted
        End If
        ' The byte array is serialized when the request is sent. Changing it between this call and
        ' the completion may or may not affect what is sent, so it should be left alone while the
        ' call is pending.
        Me.InvokeAsync("Utilities_Cryptography_Base64_ConvertToBase64", New Object() {token, inputBytes}, Me.Utilities_Cryptography_Base64_ConvertToBase64OperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Completion callback for ConvertToBase64. It raises the typed event only when a handler is
    ''' attached.
    ''' </summary>
    Private Sub OnUtilities_Cryptography_Base64_ConvertToBase64OperationCompleted(ByVal arg As Object)
        If (Not (Me.Utilities_Cryptography_Base64_ConvertToBase64CompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Utilities_Cryptography_Base64_ConvertToBase64Completed(Me, New Utilities_Cryptography_Base64_ConvertToBase64CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Utilities_Cryptography_"& _ 
        "Base64_ConvertFromBase64", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Utilities_Cryptography_Base64_ConvertFromBase64(ByRef token As AuthenticationToken, ByVal inputCharacters As String) As <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> Byte()
        ' inputCharacters is sent as a plain string. The attribute on the return value tells the
        ' serializer that the response element holds base64Binary, so the response is decoded into
        ' a Byte array on receipt.
        Dim results() As Object = Me.Invoke("Utilities_Cryptography_Base64_ConvertFromBase64", New Object() {token, inputCharacters})
        token = CType(results(1),AuthenticationToken)
        ' After deserialization, index 0 already holds a Byte array, so the cast only retypes it.
        Return CType(results(0),Byte())
    End Function
    
    '''<remarks/>
    Public Function BeginUtilities_Cryptography_Base64_ConvertFromBase64(ByVal token As AuthenticationToken, ByVal inputCharacters As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Starts ConvertFromBase64 asynchronously. The decoding of the response is governed by the
        ' same operation metadata as the blocking call.
        Return Me.BeginInvoke("Utilities_Cryptography_Base64_ConvertFromBase64", New Object() {token, inputCharacters}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndUtilities_Cryptography_Base64_ConvertFromBase64(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Byte()
        ' Rethrows any failure from the request, then stores the returned token and returns the
        ' decoded bytes.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Byte())
    End Function
    
    '''<remarks/>
    Public Overloads Sub Utilities_Cryptography_Base64_ConvertFromBase64Async(ByVal token As AuthenticationToken, ByVal inputCharacters As String)
        ' Forwards with Nothing as userState.
        Me.Utilities_Cryptography_Base64_ConvertFromBase64Async(token, inputCharacters, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Utilities_Cryptography_Base64_ConvertFromBase64Async(ByVal token As AuthenticationToken, ByVal inputCharacters As String, ByVal userState As Object)
        ' Creates the ConvertFromBase64 completion delegate on first use only.
        If (Me.Utilities_Cryptography_Base64_ConvertFromBase64OperationCompleted Is Nothing) Then
            Me.Utilities_Cryptography_Base64_ConvertFromBase64OperationCompleted = AddressOf Me.OnUtilities_Cryptography_Base64_ConvertFromBase64OperationCompleted
        End If
        Me.InvokeAsync("Utilities_Cryptography_Base64_ConvertFromBase64", New Object() {token, inputCharacters}, Me.Utilities_Cryptography_Base64_ConvertFromBase64OperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Completion callback for ConvertFromBase64. It raises the typed event only when a handler is
    ''' attached.
    ''' </summary>
    Private Sub OnUtilities_Cryptography_Base64_ConvertFromBase64OperationCompleted(ByVal arg As Object)
        If (Not (Me.Utilities_Cryptography_Base64_ConvertFromBase64CompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Utilities_Cryptography_Base64_ConvertFromBase64Completed(Me, New Utilities_Cryptography_Base64_ConvertFromBase64CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Utilities_Cryptography_"& _ 
        "MD5Encryption_Encode", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Utilities_Cryptography_MD5Encryption_Encode(ByRef token As AuthenticationToken, ByVal message As String) As String
        ' message is sent as a string, and the encoded result comes back as a string. The encoding
        ' is performed by the service, not by this class.
        Dim results() As Object = Me.Invoke("Utilities_Cryptography_MD5Encryption_Encode", New Object() {token, message})
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),String)
    End Function
    
    '''<remarks/>
    Public Function BeginUtilities_Cryptography_MD5Encryption_Encode(ByVal token As AuthenticationToken, ByVal message As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Starts the Encode request. It pairs with EndUtilities_Cryptography_MD5Encryption_Encode,
        ' which must be given the handle returned here.
        Return Me.BeginInvoke("Utilities_Cryptography_MD5Encryption_Encode", New Object() {token, message}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndUtilities_Cryptography_MD5Encryption_Encode(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As String
        ' Waits for the request and rethrows any failure. It then replaces the caller's token and
        ' returns the encoded string, just like the blocking Encode.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),String)
    End Function
    
End Class
