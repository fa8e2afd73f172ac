' Client-side SOAP calls for a remote store service's image, mail, MIME-type and money utility
' operations, offered as a blocking method, a Begin/End pair and an event-based Async method that
' takes an optional userState. Every path packs its arguments into an object array whose order
' must match the service's wrapped request. The blocking and End methods unpack a two-element
' result: index 0 is the return value and index 1 is the authentication token the service sends
' back, which overwrites the caller's ByRef token. Each Async method stores one completion
' delegate per operation in a field, passes it to InvokeAsync, and that delegate turns the
' framework's InvokeCompletedEventArgs into the operation's own typed completed event.
Partial Public Class WebServices3
    Inherits System.Web.Services.Protocols.SoapHttpClientProtocol

    ''' <summary>
    ''' Event-based call for the proportional-dimensions operation: it returns at once and the
    ''' result arrives through the matching Completed event. userState is carried unchanged into the
    ''' event arguments, so a caller running several requests can tell which one finished. There is
    ''' no Begin/End pair here that hands back a refreshed token, so any token the service returns
    ''' is only reachable through the event arguments.
    ''' </summary>
    Public Overloads Sub Utilities_ImageHelper_GetProportionalImageDimensionsForImageAsync(ByVal token As AuthenticationToken, ByVal oldInfo As ImageInfo, ByVal maxWidth As Integer, ByVal maxHeight As Integer, ByVal userState As Object)
        ' The delegate is created on the first call and kept in the field, so every later call for
        ' this operation on this instance reuses the same delegate instead of allocating a new
        ' one.
        If (Me.Utilities_ImageHelper_GetProportionalImageDimensionsForImageOperationCompleted Is Nothing) Then
            Me.Utilities_ImageHelper_GetProportionalImageDimensionsForImageOperationCompleted = AddressOf Me.OnUtilities_ImageHelper_GetProportionalImageDimensionsForImageOperationCompleted
        End If
        ' Arguments go out in the order token, oldInfo, maxWidth, maxHeight, so width comes before
        ' height here. InvokeAsync captures the caller's synchronization context, so in a UI
        ' application the completed event is raised back on the calling thread.
        Me.InvokeAsync("Utilities_ImageHelper_GetProportionalImageDimensionsForImage", New Object() {token, oldInfo, maxWidth, maxHeight}, Me.Utilities_ImageHelper_GetProportionalImageDimensionsForImageOperationCompleted, userState)
    End Sub

    ''' <summary>
    ''' Completion callback that InvokeAsync calls with an InvokeCompletedEventArgs boxed as Object.
    ''' That is why the direct cast below holds without a type check.
    ''' </summary>
    Private Sub OnUtilities_ImageHelper_GetProportionalImageDimensionsForImageOperationCompleted(ByVal arg As Object)
        ' The field ending in Event is the hidden delegate Visual Basic creates for the event.
        ' When it is Nothing no handler is attached, and building the typed arguments is skipped.
        If (Not (Me.Utilities_ImageHelper_GetProportionalImageDimensionsForImageCompletedEvent) Is Nothing) Then
            ' Results holds the return value and the returned token, Error holds a SOAP fault or
            ' transport exception, and Cancelled is set when the call was cancelled. All four are
            ' copied into the typed arguments, together with the original userState.
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Utilities_ImageHelper_GetProportionalImageDimensionsForImageCompleted(Me, New Utilities_ImageHelper_GetProportionalImageDimensionsForImageCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub

    ''' <summary>
    ''' The attribute sets the SOAPAction header, a string joined by concatenation that must stay
    ''' identical to the service's. Literal use with Wrapped style sends the parameters as child
    ''' elements of one wrapper element named after the method, in parameter order.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Utilities_Im"& _ 
        "ageHelper_CompressJpeg", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Utilities_ImageHelper_CompressJpeg(ByRef token As AuthenticationToken, ByVal filePath As String, ByVal quality As Long) As Boolean
        ' Invoke blocks until the response arrives. A server fault raises a SoapException and a
        ' network failure raises a WebException, both before the assignment below, so on failure
        ' the caller's token is left as it was.
        Dim results() As Object = Me.Invoke("Utilities_ImageHelper_CompressJpeg", New Object() {token, filePath, quality})
        ' token is a ByRef parameter, so the service returns it after the return value. Writing it
        ' back replaces the caller's variable with whatever the service sent.
        token = CType(results(1),AuthenticationToken)
        ' Under Visual Basic conversion rules a Nothing return value converts to False here rather
        ' than raising an error.
        Return CType(results(0),Boolean)
    End Function

    ''' <summary>
    ''' Starts the request and returns an IAsyncResult straight away. token is passed ByVal because
    ''' the token the service sends back can only be read through the matching End method.
    ''' </summary>
    Public Function BeginUtilities_ImageHelper_CompressJpeg(ByVal token As AuthenticationToken, ByVal filePath As String, ByVal quality As Long, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Utilities_ImageHelper_CompressJpeg", New Object() {token, filePath, quality}, callback, asyncState)
    End Function

    ''' <summary>
    ''' Must receive the IAsyncResult from BeginUtilities_ImageHelper_CompressJpeg. EndInvoke waits
    ''' if the call is still running and rethrows any error the call met, so the token is only
    ''' overwritten on success.
    ''' </summary>
    Public Function EndUtilities_ImageHelper_CompressJpeg(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function

    ''' <summary>
    ''' Convenience overload that passes Nothing as userState, for callers that never run two
    ''' compress requests at the same time.
    ''' </summary>
    Public Overloads Sub Utilities_ImageHelper_CompressJpegAsync(ByVal token As AuthenticationToken, ByVal filePath As String, ByVal quality As Long)
        Me.Utilities_ImageHelper_CompressJpegAsync(token, filePath, quality, Nothing)
    End Sub

    ''' <summary>
    ''' filePath and quality are sent as given, with no range or existence check in this method.
    ''' quality is a Long and is serialized as a 64-bit integer.
    ''' </summary>
    Public Overloads Sub Utilities_ImageHelper_CompressJpegAsync(ByVal token As AuthenticationToken, ByVal filePath As String, ByVal quality As Long, ByVal userState As Object)
        If (Me.Utilities_ImageHelper_CompressJpegOperationCompleted Is Nothing) Then
            Me.Utilities_ImageHelper_CompressJpegOperationCompleted = AddressOf Me.OnUtilities_ImageHelper_CompressJpegOperationCompleted
        End If
        ' The same three-element argument array as the blocking call, so the service sees the same
        ' request whichever path is used.
        Me.InvokeAsync("Utilities_ImageHelper_CompressJpeg", New Object() {token, filePath, quality}, Me.Utilities_ImageHelper_CompressJpegOperationCompleted, userState)
    End Sub

    ''' <summary>
    ''' Raises the compress-completed event. A caller should check Error and Cancelled on the event
    ''' arguments before reading the result.
    ''' </summary>
    Private Sub OnUtilities_ImageHelper_CompressJpegOperationCompleted(ByVal arg As Object)
        If (Not (Me.Utilities_ImageHelper_CompressJpegCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Utilities_ImageHelper_CompressJpegCompleted(Me, New Utilities_ImageHelper_CompressJpegCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub

    ''' <summary>
    ''' The SOAPAction here and the operation name passed to Invoke below must both match the
    ''' service's resize operation, or the request is routed elsewhere or rejected.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Utilities_Im"& _ 
        "ageHelper_ResizeImage", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Utilities_ImageHelper_ResizeImage(ByRef token As AuthenticationToken, ByVal currentImagePath As String, ByVal newImagePath As String, ByVal newHeight As Integer, ByVal newWidth As Integer) As Boolean
        ' The order is token, currentImagePath, newImagePath, newHeight, newWidth, so height comes
        ' before width. Both sizes are Integer, so swapping them still compiles but resizes to the
        ' wrong shape; for example, asking for 300 high by 200 wide sends 300 then 200.
        Dim results() As Object = Me.Invoke("Utilities_ImageHelper_ResizeImage", New Object() {token, currentImagePath, newImagePath, newHeight, newWidth})
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function

    ''' <summary>
    ''' The argument array matches the blocking call exactly. The returned IAsyncResult must be kept
    ''' and passed to EndUtilities_ImageHelper_ResizeImage.
    ''' </summary>
    Public Function BeginUtilities_ImageHelper_ResizeImage(ByVal token As AuthenticationToken, ByVal currentImagePath As String, ByVal newImagePath As String, ByVal newHeight As Integer, ByVal newWidth As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Utilities_ImageHelper_ResizeImage", New Object() {token, currentImagePath, newImagePath, newHeight, newWidth}, callback, asyncState)
    End Function

    ''' <summary>
    ''' results(0) is the Boolean return value and results(1) the returned token, the same layout
    ''' the blocking resize call unpacks.
    ''' </summary>
    Public Function EndUtilities_ImageHelper_ResizeImage(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function

    ''' <summary>
    ''' Forwards to the full overload with a Nothing userState.
    ''' </summary>
    Public Overloads Sub Utilities_ImageHelper_ResizeImageAsync(ByVal token As AuthenticationToken, ByVal currentImagePath As String, ByVal newImagePath As String, ByVal newHeight As Integer, ByVal newWidth As Integer)
        Me.Utilities_ImageHelper_ResizeImageAsync(token, currentImagePath, newImagePath, newHeight, newWidth, Nothing)
    End Sub

    ''' <summary>
    ''' The delegate field is created once and shared by all resize calls on this instance. Each
    ''' call is told apart only by its userState.
    ''' </summary>
    Public Overloads Sub Utilities_ImageHelper_ResizeImageAsync(ByVal token As AuthenticationToken, ByVal currentImagePath As String, ByVal newImagePath As String, ByVal newHeight As Integer, ByVal newWidth As Integer, ByVal userState As Object)
        If (Me.Utilities_ImageHelper_ResizeImageOperationCompleted Is Nothing) Then
            Me.Utilities_ImageHelper_ResizeImageOperationCompleted = AddressOf Me.OnUtilities_ImageHelper_ResizeImageOperationCompleted
        End If
        Me.InvokeAsync("Utilities_ImageHelper_ResizeImage", New Object() {token, currentImagePath, newImagePath, newHeight, newWidth}, Me.Utilities_ImageHelper_ResizeImageOperationCompleted, userState)
    End Sub

    ''' <summary>
    ''' Copies the framework completion data into the resize-specific event arguments, but only when
    ''' a handler is attached.
    ''' </summary>
    Private Sub OnUtilities_ImageHelper_ResizeImageOperationCompleted(ByVal arg As Object)
        If (Not (Me.Utilities_ImageHelper_ResizeImageCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Utilities_ImageHelper_ResizeImageCompleted(Me, New Utilities_ImageHelper_ResizeImageCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub

    ''' <summary>
    ''' The SOAPAction is split across a line continuation, and the joined string must match the
    ''' service's send-mail action exactly.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Utilities_Mail"& _ 
        "Services_SendMail", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Utilities_MailServices_SendMail(ByRef token As AuthenticationToken, ByVal toName As String, ByVal fromName As String, ByVal subject As String, ByVal message As String, ByVal html As Boolean) As Boolean
        ' toName and fromName are both String, so passing them in the wrong order still compiles
        ' but swaps recipient and sender. html is sent as a Boolean flag alongside the message
        ' text.
        Dim results() As Object = Me.Invoke("Utilities_MailServices_SendMail", New Object() {token, toName, fromName, subject, message, html})
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function

    ''' <summary>
    ''' Begin form of send mail. The callback and asyncState go to BeginInvoke and are not part of
    ''' the SOAP request.
    ''' </summary>
    Public Function BeginUtilities_MailServices_SendMail(ByVal token As AuthenticationToken, ByVal toName As String, ByVal fromName As String, ByVal subject As String, ByVal message As String, ByVal html As Boolean, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Utilities_MailServices_SendMail", New Object() {token, toName, fromName, subject, message, html}, callback, asyncState)
    End Function

    ''' <summary>
    ''' Blocks until the mail call finishes if it has not yet, then returns the Boolean from index 0
    ''' and refreshes the caller's token from index 1.
    ''' </summary>
    Public Function EndUtilities_MailServices_SendMail(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function

    ''' <summary>
    ''' Overload without userState; it passes Nothing, so completions from this overload cannot be
    ''' told apart by state.
    ''' </summary>
    Public Overloads Sub Utilities_MailServices_SendMailAsync(ByVal token As AuthenticationToken, ByVal toName As String, ByVal fromName As String, ByVal subject As String, ByVal message As String, ByVal html As Boolean)
        Me.Utilities_MailServices_SendMailAsync(token, toName, fromName, subject, message, html, Nothing)
    End Sub

    ''' <summary>
    ''' Sends the same six values as the blocking call, in the same order, through InvokeAsync.
    ''' </summary>
    Public Overloads Sub Utilities_MailServices_SendMailAsync(ByVal token As AuthenticationToken, ByVal toName As String, ByVal fromName As String, ByVal subject As String, ByVal message As String, ByVal html As Boolean, ByVal userState As Object)
        If (Me.Utilities_MailServices_SendMailOperationCompleted Is Nothing) Then
            Me.Utilities_MailServices_SendMailOperationCompleted = AddressOf Me.OnUtilities_MailServices_SendMailOperationCompleted
        End If
        Me.InvokeAsync("Utilities_MailServices_SendMail", New Object() {token, toName, fromName, subject, message, html}, Me.Utilities_MailServices_SendMailOperationCompleted, userState)
    End Sub

    ''' <summary>
    ''' Raises the send-mail completed event with the service's results, any error, the cancelled
    ''' flag and the caller's userState.
    ''' </summary>
    Private Sub OnUtilities_MailServices_SendMailOperationCompleted(ByVal arg As Object)
        If (Not (Me.Utilities_MailServices_SendMailCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Utilities_MailServices_SendMailCompleted(Me, New Utilities_MailServices_SendMailCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub

    ''' <summary>
    ''' Request and response namespaces match the other operations here; only the SOAPAction and the
    ''' method name set this operation apart.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Utilities_Mime"& _ 
        "Types_FindTypeForExtension", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Utilities_MimeTypes_FindTypeForExtension(ByRef token As AuthenticationToken, ByVal [extension] As String) As String
        ' The brackets around extension only escape the identifier in Visual Basic; the value is
        ' still sent as the second element after token.
        Dim results() As Object = Me.Invoke("Utilities_MimeTypes_FindTypeForExtension", New Object() {token, [extension]})
        token = CType(results(1),AuthenticationToken)
        ' A Nothing return value stays Nothing after the String conversion, so callers must handle
        ' a Nothing result as well as a MIME type string.
        Return CType(results(0),String)
    End Function

    ''' <summary>
    ''' Starts the MIME-type lookup without blocking. The updated token only comes back through
    ''' EndUtilities_MimeTypes_FindTypeForExtension.
    ''' </summary>
    Public Function BeginUtilities_MimeTypes_FindTypeForExtension(ByVal token As AuthenticationToken, ByVal [extension] As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Utilities_MimeTypes_FindTypeForExtension", New Object() {token, [extension]}, callback, asyncState)
    End Function

    ''' <summary>
    ''' Returns the String at index 0 and writes the returned token back into the caller's variable.
    ''' </summary>
    Public Function EndUtilities_MimeTypes_FindTypeForExtension(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As String
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),String)
    End Function

    ''' <summary>
    ''' Forwards to the full overload with a Nothing userState.
    ''' </summary>
    Public Overloads Sub Utilities_MimeTypes_FindTypeForExtensionAsync(ByVal token As AuthenticationToken, ByVal [extension] As String)
        Me.Utilities_MimeTypes_FindTypeForExtensionAsync(token, [extension], Nothing)
    End Sub

    ''' <summary>
    ''' The completion delegate for the lookup is set up here on the first call and reused
    ''' afterwards.
    ''' </summary>
    Public Overloads Sub Utilities_MimeTypes_FindTypeForExtensionAsync(ByVal token As AuthenticationToken, ByVal [extension] As String, ByVal userState As Object)
        If (Me.Utilities_MimeTypes_FindTypeForExtensionOperationCompleted Is Nothing) Then
            Me.Utilities_MimeTypes_FindTypeForExtensionOperationCompleted = AddressOf Me.OnUtilities_MimeTypes_FindTypeForExtensionOperationCompleted
        End If
        Me.InvokeAsync("Utilities_MimeTypes_FindTypeForExtension", New Object() {token, [extension]}, Me.Utilities_MimeTypes_FindTypeForExtensionOperationCompleted, userState)
    End Sub

    ''' <summary>
    ''' The typed arguments take the whole Results array, so both the return value and the token
    ''' stay available to the event handler.
    ''' </summary>
    Private Sub OnUtilities_MimeTypes_FindTypeForExtensionOperationCompleted(ByVal arg As Object)
        If (Not (Me.Utilities_MimeTypes_FindTypeForExtensionCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Utilities_MimeTypes_FindTypeForExtensionCompleted(Me, New Utilities_MimeTypes_FindTypeForExtensionCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub

    ''' <summary>
    ''' The Wrapped parameter style sends monetaryAmount and percentage as named child elements, so
    ''' the service matches them by element name and order under the request namespace.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Utilities_Mone"& _ 
        "y_ApplyDiscountPercent", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Utilities_Money_ApplyDiscountPercent(ByRef token As AuthenticationToken, ByVal monetaryAmount As Decimal, ByVal percentage As Decimal) As Decimal
        ' Calling with monetaryAmount 100 and percentage 15 sends {token, 100D, 15D}. Both values
        ' are Decimal, so swapping them compiles but sends 15 as the amount and 100 as the
        ' percentage.
        Dim results() As Object = Me.Invoke("Utilities_Money_ApplyDiscountPercent", New Object() {token, monetaryAmount, percentage})
        token = CType(results(1),AuthenticationToken)
        ' The result is converted to Decimal without rounding on this side; a Nothing return value
        ' would convert to 0.
        Return CType(results(0),Decimal)
    End Function

    ''' <summary>
    ''' Begin form of the discount calculation, with the same three-element argument array as the
    ''' blocking call.
    ''' </summary>
    Public Function BeginUtilities_Money_ApplyDiscountPercent(ByVal token As AuthenticationToken, ByVal monetaryAmount As Decimal, ByVal percentage As Decimal, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Utilities_Money_ApplyDiscountPercent", New Object() {token, monetaryAmount, percentage}, callback, asyncState)
    End Function

    ''' <summary>
    ''' Unpacks the same result layout as the blocking call: the Decimal at index 0 and the token at
    ''' index 1.
    ''' </summary>
    Public Function EndUtilities_Money_ApplyDiscountPercent(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Decimal
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Decimal)
    End Function

    ''' <summary>
    ''' Forwards to the full overload with a Nothing userState.
    ''' </summary>
    Public Overloads Sub Utilities_Money_ApplyDiscountPercentAsync(ByVal token As AuthenticationToken, ByVal monetaryAmount As Decimal, ByVal percentage As Decimal)
        Me.Utilities_Money_ApplyDiscountPercentAsync(token, monetaryAmount, percentage, Nothing)
    End Sub

    ''' <summary>
    ''' The delegate is created once per instance; later discount calls reuse it and are
    ''' distinguished only by userState.
    ''' </summary>
    Public Overloads Sub Utilities_Money_ApplyDiscountPercentAsync(ByVal token As AuthenticationToken, ByVal monetaryAmount As Decimal, ByVal percentage As Decimal, ByVal userState As Object)
        If (Me.Utilities_Money_ApplyDiscountPercentOperationCompleted Is Nothing) Then
            Me.Utilities_Money_ApplyDiscountPercentOperationCompleted = AddressOf Me.OnUtilities_Money_ApplyDiscountPercentOperationCompleted
        End If
        Me.InvokeAsync("Utilities_Money_ApplyDiscountPercent", New Object() {token, monetaryAmount, percentage}, Me.Utilities_Money_ApplyDiscountPercentOperationCompleted, userState)
    End Sub

    ''' <summary>
    ''' Raises the discount-completed event only when a handler is attached; otherwise the result is
    ''' dropped.
    ''' </summary>
    Private Sub OnUtilities_Money_ApplyDiscountPercentOperationCompleted(ByVal arg As Object)
        If (Not (Me.Utilities_Money_ApplyDiscountPercentCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Utilities_Money_ApplyDiscountPercentCompleted(Me, New Utilities_Money_ApplyDiscountPercentCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub

    ''' <summary>
    ''' The SOAPAction names the increase operation, which takes the same parameter shape as the
    ''' discount operation; only the action and method name tell the two apart.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Utilities_Mone"& _ 
        "y_ApplyIncreasedPercent", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Utilities_Money_ApplyIncreasedPercent(ByRef token As AuthenticationToken, ByVal monetaryAmount As Decimal, ByVal percentage As Decimal) As Decimal
        ' Sends {token, monetaryAmount, percentage} in that order. Both values are Decimal, so the
        ' compiler does not catch a swapped pair.
        Dim results() As Object = Me.Invoke("Utilities_Money_ApplyIncreasedPercent", New Object() {token, monetaryAmount, percentage})
        token = CType(results(1),AuthenticationToken)
        ' The Decimal at index 0 is returned as is; the calculation happens entirely on the
        ' service.
        Return CType(results(0),Decimal)
    End Function

    ''' <summary>
    ''' Starts the increase calculation without blocking. Pair it with
    ''' EndUtilities_Money_ApplyIncreasedPercent to read the result and the refreshed token.
    ''' </summary>
    Public Function BeginUtilities_Money_ApplyIncreasedPercent(ByVal token As AuthenticationToken, ByVal monetaryAmount As Decimal, ByVal percentage As Decimal, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Utilities_Money_ApplyIncreasedPercent", New Object() {token, monetaryAmount, percentage}, callback, asyncState)
    End Function

    ''' <summary>
    ''' Rethrows any error the call met before the token is touched, so on failure the caller's
    ''' token stays unchanged.
    ''' </summary>
    Public Function EndUtilities_Money_ApplyIncreasedPercent(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Decimal
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Decimal)
    End Function

    ''' <summary>
    ''' Forwards to the full overload with a Nothing userState.
    ''' </summary>
    Public Overloads Sub Utilities_Money_ApplyIncreasedPercentAsync(ByVal token As AuthenticationToken, ByVal monetaryAmount As Decimal, ByVal percentage As Decimal)
        Me.Utilities_Money_ApplyIncreasedPercentAsync(token, monetaryAmount, percentage, Nothing)
    End Sub

    ''' <summary>
    ''' Same lazy delegate setup as the other Async methods, applied to the increase operation's own
    ''' field.
    ''' </summary>
    Public Overloads Sub Utilities_Money_ApplyIncreasedPercentAsync(ByVal token As AuthenticationToken, ByVal monetaryAmount As Decimal, ByVal percentage As Decimal, ByVal userState As Object)
        If (Me.Utilities_Money_ApplyIncreasedPercentOperationCompleted Is Nothing) Then
            Me.Utilities_Money_ApplyIncreasedPercentOperationCompleted = AddressOf Me.OnUtilities_Money_ApplyIncreasedPercentOperationCompleted
        End If
        Me.InvokeAsync("Utilities_Money_ApplyIncreasedPercent", New Object() {token, monetaryAmount, percentage}, Me.Utilities_Money_ApplyIncreasedPercentOperationCompleted, userState)
    End Sub

    ''' <summary>
    ''' Builds the increase-specific event arguments from the framework's completion data.
    ''' </summary>
    Private Sub OnUtilities_Money_ApplyIncreasedPercentOperationCompleted(ByVal arg As Object)
        If (Not (Me.Utilities_Money_ApplyIncreasedPercentCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Utilities_Money_ApplyIncreasedPercentCompleted(Me, New Utilities_Money_ApplyIncreasedPercentCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub

    ''' <summary>
    ''' The SOAPAction is built from two joined literals and names the discount-amount operation.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Utilities_Mone"& _ 
        "y_GetDiscountAmountByPercent", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Utilities_Money_GetDiscountAmountByPercent(ByRef token As AuthenticationToken, ByVal monetaryAmount As Decimal, ByVal percentage As Decimal) As Decimal
        ' Takes the same inputs as the apply-discount call but calls a separate operation, so the
        ' two results are not interchangeable; the method name string decides which one runs.
        Dim results() As Object = Me.Invoke("Utilities_Money_GetDiscountAmountByPercent", New Object() {token, monetaryAmount, percentage})
        token = CType(results(1),AuthenticationToken)
        ' A Nothing return value converts to 0 under Visual Basic conversion rules instead of
        ' raising an error.
        Return CType(results(0),Decimal)
    End Function

    ''' <summary>
    ''' The argument order matches the blocking call: token first, then amount, then percentage.
    ''' </summary>
    Public Function BeginUtilities_Money_GetDiscountAmountByPercent(ByVal token As AuthenticationToken, ByVal monetaryAmount As Decimal, ByVal percentage As Decimal, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Utilities_Money_GetDiscountAmountByPercent", New Object() {token, monetaryAmount, percentage}, callback, asyncState)
    End Function

    ''' <summary>
    ''' Must be given the IAsyncResult from BeginUtilities_Money_GetDiscountAmountByPercent.
    ''' </summary>
    Public Function EndUtilities_Money_GetDiscountAmountByPercent(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Decimal
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Decimal)
    End Function

    ''' <summary>
    ''' Forwards to the full overload with a Nothing userState.
    ''' </summary>
    Public Overloads Sub Utilities_Money_GetDiscountAmountByPercentAsync(ByVal token As AuthenticationToken, ByVal monetaryAmount As Decimal, ByVal percentage As Decimal)
        Me.Utilities_Money_GetDiscountAmountByPercentAsync(token, monetaryAmount, percentage, Nothing)
    End Sub

    ''' <summary>
    ''' The delegate field for this operation is filled on the first call and reused afterwards.
    ''' </summary>
    Public Overloads Sub Utilities_Money_GetDiscountAmountByPercentAsync(ByVal token As AuthenticationToken, ByVal monetaryAmount As Decimal, ByVal percentage As Decimal, ByVal userState As Object)
        If (Me.Utilities_Money_GetDiscountAmountByPercentOperationCompleted Is Nothing) Then
            Me.Utilities_Money_GetDiscountAmountByPercentOperationCompleted = AddressOf Me.OnUtilities_Money_GetDiscountAmountByPercentOperationCompleted
        End If
        Me.InvokeAsync("Utilities_Money_GetDiscountAmountByPercent", New Object() {token, monetaryAmount, percentage}, Me.Utilities_Money_GetDiscountAmountByPercentOperationCompleted, userState)
    End Sub

    ''' <summary>
    ''' Raises the final completed event in this class with the results, the error, the cancelled
    ''' flag and the userState.
    ''' </summary>
    Private Sub OnUtilities_Money_GetDiscountAmountByPercentOperationCompleted(ByVal arg As Object)
        If (Not (Me.Utilities_Money_GetDiscountAmountByPercentCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Utilities_Money_GetDiscountAmountByPercentCompleted(Me, New Utilities_Money_GetDiscountAmountByPercentCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub

End Class
