' Client-side SOAP proxy methods for a set of date-range, enum-to-text and image helper operations
' on a remote web service, each sent as a document/literal wrapped call through the inherited
' SoapHttpClientProtocol. Every operation comes in three forms: a blocking call via Invoke, a
' Begin/End pair via BeginInvoke and EndInvoke, and an event-based form via InvokeAsync that
' reports through a completed event. All forms pass an AuthenticationToken first, and the service
' hands a token back beside the result. Only the blocking and End methods copy that returned token
' into the caller's variable. The event-based forms share one lazily created completion delegate
' field per operation.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization


Partial Public Class WebServices3
    Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Utilities_DateRange_Ca"& _ 
        "lculateDatesFromType", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Utilities_DateRange_CalculateDatesFromType(ByRef token As AuthenticationToken, ByVal instance As DateRange, ByVal currentTime As Date) As Boolean
        ' Invoke matches the operation name to this method's SoapDocumentMethod attribute, which
        ' fixes the action and namespaces for the wire call. The array items must follow this
        ' method's parameter order, because they are serialized by position against it.
        Dim results() As Object = Me.Invoke("Utilities_DateRange_CalculateDatesFromType", New Object() {token, instance, currentTime})
        ' The response array holds the return value at index 0 and the in/out token at index 1.
        ' Writing it back through the ByRef parameter lets the caller reuse whatever token the
        ' service returned on the next call.
        token = CType(results(1),AuthenticationToken)
        ' Only the Boolean and the token are read from the response, so the DateRange passed in is
        ' not updated from the reply. A SOAP fault surfaces as an exception from Invoke, so this
        ' line runs only on a successful reply.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginUtilities_DateRange_CalculateDatesFromType(ByVal token As AuthenticationToken, ByVal instance As DateRange, ByVal currentTime As Date, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' The token is passed ByVal here, so the updated token can be had only from the matching
        ' End call. The same operation name ties this call to the attribute on the synchronous
        ' method.
        Return Me.BeginInvoke("Utilities_DateRange_CalculateDatesFromType", New Object() {token, instance, currentTime}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndUtilities_DateRange_CalculateDatesFromType(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' EndInvoke blocks until the reply arrives if the call is still running, and it rethrows
        ' any fault or transport error from the request.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        ' Index 1 holds the returned token, as in the blocking form. Callers of the Begin/End pair
        ' must pass their token variable here to receive it.
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Utilities_DateRange_CalculateDatesFromTypeAsync(ByVal token As AuthenticationToken, ByVal instance As DateRange, ByVal currentTime As Date)
        ' Forwards with a Nothing userState, so the completed event args carry no caller state to
        ' tell overlapping calls apart.
        Me.Utilities_DateRange_CalculateDatesFromTypeAsync(token, instance, currentTime, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Utilities_DateRange_CalculateDatesFromTypeAsync(ByVal token As AuthenticationToken, ByVal instance As DateRange, ByVal currentTime As Date, ByVal userState As Object)
        ' The delegate is built on first use and kept in the field, so later calls on the same
        ' proxy reuse one callback instead of allocating a new one each time.
        If (Me.Utilities_DateRange_CalculateDatesFromTypeOperationCompleted Is Nothing) Then
            Me.Utilities_DateRange_CalculateDatesFromTypeOperationCompleted = AddressOf Me.OnUtilities_DateRange_CalculateDatesFromTypeOperationCompleted
        End If
        ' InvokeAsync returns at once, and the reply is delivered later to the stored callback.
        ' userState comes back unchanged in the completion args, which lets a caller match results
        ' to requests.
        Me.InvokeAsync("Utilities_DateRange_CalculateDatesFromType", New Object() {token, instance, currentTime}, Me.Utilities_DateRange_CalculateDatesFromTypeOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Callback for the event-based date-range call; it turns the framework's completion data into
    ''' the operation's own event args.
    ''' </summary>
    Private Sub OnUtilities_DateRange_CalculateDatesFromTypeOperationCompleted(ByVal arg As Object)
        ' If nothing is subscribed, the reply is dropped silently, and with it any error it
        ' carried.
        If (Not (Me.Utilities_DateRange_CalculateDatesFromTypeCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Results, Error, Cancelled and UserState are passed through as-is. A failed call is
            ' reported through Error here rather than thrown.
            RaiseEvent Utilities_DateRange_CalculateDatesFromTypeCompleted(Me, New Utilities_DateRange_CalculateDatesFromTypeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Utilities_EnumToStrin"& _ 
        "g_OrderShippingStatus", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Utilities_EnumToString_OrderShippingStatus(ByRef token As AuthenticationToken, ByVal e As OrderShippingStatus) As String
        ' The enum value travels as XML through the literal serializer, and the service returns
        ' its text form. The two-item array order must match the parameters declared just above.
        Dim results() As Object = Me.Invoke("Utilities_EnumToString_OrderShippingStatus", New Object() {token, e})
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),String)
    End Function
    
    '''<remarks/>
    Public Function BeginUtilities_EnumToString_OrderShippingStatus(ByVal token As AuthenticationToken, ByVal e As OrderShippingStatus, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Begin form of the shipping-status lookup. Its token argument is only sent; the returned
        ' token is read in the End method.
        Return Me.BeginInvoke("Utilities_EnumToString_OrderShippingStatus", New Object() {token, e}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndUtilities_EnumToString_OrderShippingStatus(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As String
        ' Must be given the IAsyncResult from the matching Begin call; errors from the request are
        ' thrown here.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),String)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Utilities_EnumToString_OrderShippingStatusAsync(ByVal token As AuthenticationToken, ByVal e As OrderShippingStatus)
        ' Forwards with a Nothing userState to the overload that starts the request.
        Me.Utilities_EnumToString_OrderShippingStatusAsync(token, e, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Utilities_EnumToString_OrderShippingStatusAsync(ByVal token As AuthenticationToken, ByVal e As OrderShippingStatus, ByVal userState As Object)
        ' Lazily creates the shared completion delegate for this operation, the same way as for
        ' the other operations.
        If (Me.Utilities_EnumToString_OrderShippingStatusOperationCompleted Is Nothing) Then
            Me.Utilities_EnumToString_OrderShippingStatusOperationCompleted = AddressOf Me.OnUtilities_EnumToString_OrderShippingStatusOperationCompleted
        End If
        ' The returned token reaches the caller only through the completed event's args, not
        ' through any variable here.
        Me.InvokeAsync("Utilities_EnumToString_OrderShippingStatus", New Object() {token, e}, Me.Utilities_EnumToString_OrderShippingStatusOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Runs when the shipping-status request finishes. It raises the event only if a handler is
    ''' attached.
    ''' </summary>
    Private Sub OnUtilities_EnumToString_OrderShippingStatusOperationCompleted(ByVal arg As Object)
        ' Checks the compiler-generated backing field for the event, which stays Nothing while no
        ' handler is attached.
        If (Not (Me.Utilities_EnumToString_OrderShippingStatusCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Utilities_EnumToString_OrderShippingStatusCompleted(Me, New Utilities_EnumToString_OrderShippingStatusCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Utilities_EnumToStrin"& _ 
        "g_OrderPaymentStatus", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Utilities_EnumToString_OrderPaymentStatus(ByRef token As AuthenticationToken, ByVal e As OrderPaymentStatus) As String
        ' Same request shape as the shipping-status call, but a distinct operation name selects a
        ' different SOAP action and reply element.
        Dim results() As Object = Me.Invoke("Utilities_EnumToString_OrderPaymentStatus", New Object() {token, e})
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),String)
    End Function
    
    '''<remarks/>
    Public Function BeginUtilities_EnumToString_OrderPaymentStatus(ByVal token As AuthenticationToken, ByVal e As OrderPaymentStatus, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Starts the payment-status lookup without blocking. The callback and asyncState are
        ' handed to the framework unchanged.
        Return Me.BeginInvoke("Utilities_EnumToString_OrderPaymentStatus", New Object() {token, e}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndUtilities_EnumToString_OrderPaymentStatus(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As String
        ' The String at index 0 may be Nothing if the reply carries no value, since CType passes
        ' Nothing through for strings.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),String)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Utilities_EnumToString_OrderPaymentStatusAsync(ByVal token As AuthenticationToken, ByVal e As OrderPaymentStatus)
        ' Forwards with a Nothing userState.
        Me.Utilities_EnumToString_OrderPaymentStatusAsync(token, e, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Utilities_EnumToString_OrderPaymentStatusAsync(ByVal token As AuthenticationToken, ByVal e As OrderPaymentStatus, ByVal userState As Object)
        ' Builds the payment-status completion delegate once per proxy instance, then reuses it.
        If (Me.Utilities_EnumToString_OrderPaymentStatusOperationCompleted Is Nothing) Then
            Me.Utilities_EnumToString_OrderPaymentStatusOperationCompleted = AddressOf Me.OnUtilities_EnumToString_OrderPaymentStatusOperationCompleted
        End If
        Me.InvokeAsync("Utilities_EnumToString_OrderPaymentStatus", New Object() {token, e}, Me.Utilities_EnumToString_OrderPaymentStatusOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Wraps the payment-status completion into its typed args before raising the event.
    ''' </summary>
    Private Sub OnUtilities_EnumToString_OrderPaymentStatusOperationCompleted(ByVal arg As Object)
        If (Not (Me.Utilities_EnumToString_OrderPaymentStatusCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Utilities_EnumToString_OrderPaymentStatusCompleted(Me, New Utilities_EnumToString_OrderPaymentStatusCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Utilities_EnumToStrin"& _ 
        "g_ProductInventoryStatus", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Utilities_EnumToString_ProductInventoryStatus(ByRef token As AuthenticationToken, ByVal pi As ProductInventoryStatus) As String
        ' Inventory status goes out under the parameter named pi, matching the operation's wire
        ' parameter order, with the token first.
        Dim results() As Object = Me.Invoke("Utilities_EnumToString_ProductInventoryStatus", New Object() {token, pi})
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),String)
    End Function
    
    '''<remarks/>
    Public Function BeginUtilities_EnumToString_ProductInventoryStatus(ByVal token As AuthenticationToken, ByVal pi As ProductInventoryStatus, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Begin form of the inventory-status lookup.
        Return Me.BeginInvoke("Utilities_EnumToString_ProductInventoryStatus", New Object() {token, pi}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndUtilities_EnumToString_ProductInventoryStatus(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As String
        ' Index 0 is the text result and index 1 the token, the same layout every End method here
        ' relies on.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),String)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Utilities_EnumToString_ProductInventoryStatusAsync(ByVal token As AuthenticationToken, ByVal pi As ProductInventoryStatus)
        Me.Utilities_EnumToString_ProductInventoryStatusAsync(token, pi, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Utilities_EnumToString_ProductInventoryStatusAsync(ByVal token As AuthenticationToken, ByVal pi As ProductInventoryStatus, ByVal userState As Object)
        ' Lazily sets the inventory-status completion delegate, as the other event-based forms do.
        If (Me.Utilities_EnumToString_ProductInventoryStatusOperationCompleted Is Nothing) Then
            Me.Utilities_EnumToString_ProductInventoryStatusOperationCompleted = AddressOf Me.OnUtilities_EnumToString_ProductInventoryStatusOperationCompleted
        End If
        Me.InvokeAsync("Utilities_EnumToString_ProductInventoryStatus", New Object() {token, pi}, Me.Utilities_EnumToString_ProductInventoryStatusOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Completion handler for the inventory-status request. Error and Cancelled are passed through
    ''' for subscribers to check.
    ''' </summary>
    Private Sub OnUtilities_EnumToString_ProductInventoryStatusOperationCompleted(ByVal arg As Object)
        If (Not (Me.Utilities_EnumToString_ProductInventoryStatusCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Utilities_EnumToString_ProductInventoryStatusCompleted(Me, New Utilities_EnumToString_ProductInventoryStatusCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Utilities_ImageHelper_S"& _ 
        "afeImage", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Utilities_ImageHelper_SafeImage(ByRef token As AuthenticationToken, ByVal imagePath As String) As String
        ' Sends the image path string as given. Any checking or replacement happens in the
        ' service, and its answer returns at index 0.
        Dim results() As Object = Me.Invoke("Utilities_ImageHelper_SafeImage", New Object() {token, imagePath})
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),String)
    End Function
    
    '''<remarks/>
    Public Function BeginUtilities_ImageHelper_SafeImage(ByVal token As AuthenticationToken, ByVal imagePath As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Begin form of the image-path request. Pair it with EndUtilities_ImageHelper_SafeImage to
        ' get both the string and the token.
        Return Me.BeginInvoke("Utilities_ImageHelper_SafeImage", New Object() {token, imagePath}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndUtilities_ImageHelper_SafeImage(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As String
        ' Collects the reply of an earlier Begin call and waits for it if it has not finished.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),String)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Utilities_ImageHelper_SafeImageAsync(ByVal token As AuthenticationToken, ByVal imagePath As String)
        Me.Utilities_ImageHelper_SafeImageAsync(token, imagePath, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Utilities_ImageHelper_SafeImageAsync(ByVal token As AuthenticationToken, ByVal imagePath As String, ByVal userState As Object)
        ' Uses its own delegate field, so completions of different operations are never routed to
        ' the wrong event.
        If (Me.Utilities_ImageHelper_SafeImageOperationCompleted Is Nothing) Then
            Me.Utilities_ImageHelper_SafeImageOperationCompleted = AddressOf Me.OnUtilities_ImageHelper_SafeImageOperationCompleted
        End If
        Me.InvokeAsync("Utilities_ImageHelper_SafeImage", New Object() {token, imagePath}, Me.Utilities_ImageHelper_SafeImageOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Raises the image-path completed event with the framework's results array.
    ''' </summary>
    Private Sub OnUtilities_ImageHelper_SafeImageOperationCompleted(ByVal arg As Object)
        If (Not (Me.Utilities_ImageHelper_SafeImageCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Utilities_ImageHelper_SafeImageCompleted(Me, New Utilities_ImageHelper_SafeImageCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Utilities_ImageHelper_G"& _ 
        "etValidImage", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Utilities_ImageHelper_GetValidImage(ByRef token As AuthenticationToken, ByVal fileName As String, ByVal useAppRoot As Boolean) As String
        ' The Boolean flag is sent as a third parameter after the file name. Keeping this order is
        ' required for positional serialization.
        Dim results() As Object = Me.Invoke("Utilities_ImageHelper_GetValidImage", New Object() {token, fileName, useAppRoot})
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),String)
    End Function
    
    '''<remarks/>
    Public Function BeginUtilities_ImageHelper_GetValidImage(ByVal token As AuthenticationToken, ByVal fileName As String, ByVal useAppRoot As Boolean, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Begin form of the valid-image request; it sends the same three values as the blocking
        ' call.
        Return Me.BeginInvoke("Utilities_ImageHelper_GetValidImage", New Object() {token, fileName, useAppRoot}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndUtilities_ImageHelper_GetValidImage(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As String
        ' Index 1 holds the returned token here too.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),String)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Utilities_ImageHelper_GetValidImageAsync(ByVal token As AuthenticationToken, ByVal fileName As String, ByVal useAppRoot As Boolean)
        Me.Utilities_ImageHelper_GetValidImageAsync(token, fileName, useAppRoot, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Utilities_ImageHelper_GetValidImageAsync(ByVal token As AuthenticationToken, ByVal fileName As String, ByVal useAppRoot As Boolean, ByVal userState As Object)
        ' Lazily creates the completion delegate for the valid-image operation.
        If (Me.Utilities_ImageHelper_GetValidImageOperationCompleted Is Nothing) Then
            Me.Utilities_ImageHelper_GetValidImageOperationCompleted = AddressOf Me.OnUtilities_ImageHelper_GetValidImageOperationCompleted
        End If
        Me.InvokeAsync("Utilities_ImageHelper_GetValidImage", New Object() {token, fileName, useAppRoot}, Me.Utilities_ImageHelper_GetValidImageOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Wraps the valid-image completion into its typed event args.
    ''' </summary>
    Private Sub OnUtilities_ImageHelper_GetValidImageOperationCompleted(ByVal arg As Object)
        If (Not (Me.Utilities_ImageHelper_GetValidImageCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Utilities_ImageHelper_GetValidImageCompleted(Me, New Utilities_ImageHelper_GetValidImageCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Utilities_ImageHelper_G"& _ 
        "etImageInformation", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Utilities_ImageHelper_GetImageInformation(ByRef token As AuthenticationToken, ByVal fileName As String) As ImageInfo
        ' The reply is deserialized into an ImageInfo object.
        Dim results() As Object = Me.Invoke("Utilities_ImageHelper_GetImageInformation", New Object() {token, fileName})
        token = CType(results(1),AuthenticationToken)
        ' CType yields Nothing if the reply element is empty, because ImageInfo is a reference
        ' type and the conversion passes Nothing through.
        Return CType(results(0),ImageInfo)
    End Function
    
    '''<remarks/>
    Public Function BeginUtilities_ImageHelper_GetImageInformation(ByVal token As AuthenticationToken, ByVal fileName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Begin form of the image-information request.
        Return Me.BeginInvoke("Utilities_ImageHelper_GetImageInformation", New Object() {token, fileName}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndUtilities_ImageHelper_GetImageInformation(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As ImageInfo
        ' Blocks until the image-information reply is available, then unpacks it like the blocking
        ' form.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),ImageInfo)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Utilities_ImageHelper_GetImageInformationAsync(ByVal token As AuthenticationToken, ByVal fileName As String)
        Me.Utilities_ImageHelper_GetImageInformationAsync(token, fileName, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Utilities_ImageHelper_GetImageInformationAsync(ByVal token As AuthenticationToken, ByVal fileName As String, ByVal userState As Object)
        ' Stores the image-information completion delegate once for reuse.
        If (Me.Utilities_ImageHelper_GetImageInformationOperationCompleted Is Nothing) Then
            Me.Utilities_ImageHelper_GetImageInformationOperationCompleted = AddressOf Me.OnUtilities_ImageHelper_GetImageInformationOperationCompleted
        End If
        Me.InvokeAsync("Utilities_ImageHelper_GetImageInformation", New Object() {token, fileName}, Me.Utilities_ImageHelper_GetImageInformationOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Raises the image-information completed event only when a subscriber exists.
    ''' </summary>
    Private Sub OnUtilities_ImageHelper_GetImageInformationOperationCompleted(ByVal arg As Object)
        If (Not (Me.Utilities_ImageHelper_GetImageInformationCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Utilities_ImageHelper_GetImageInformationCompleted(Me, New Utilities_ImageHelper_GetImageInformationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Utilities_ImageHelper_G"& _ 
        "etProportionalImageDimensionsForImage", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Utilities_ImageHelper_GetProportionalImageDimensionsForImage(ByRef token As AuthenticationToken, ByVal oldInfo As ImageInfo, ByVal maxWidth As Integer, ByVal maxHeight As Integer) As ImageInfo
        ' Sends an existing ImageInfo plus two integer limits. The service returns a new ImageInfo
        ' instead of changing oldInfo, whose local copy this method does not touch.
        Dim results() As Object = Me.Invoke("Utilities_ImageHelper_GetProportionalImageDimensionsForImage", New Object() {token, oldInfo, maxWidth, maxHeight})
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),ImageInfo)
    End Function
    
    '''<remarks/>
    Public Function BeginUtilities_ImageHelper_GetProportionalImageDimensionsForImage(ByVal token As AuthenticationToken, ByVal oldInfo As ImageInfo, ByVal maxWidth As Integer, ByVal maxHeight As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Begin form of the proportional-size request, sending the same four parameter values in
        ' the same order.
        Return Me.BeginInvoke("Utilities_ImageHelper_GetProportionalImageDimensionsForImage", New Object() {token, oldInfo, maxWidth, maxHeight}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndUtilities_ImageHelper_GetProportionalImageDimensionsForImage(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As ImageInfo
        ' Unpacks the proportional-size reply. The new dimensions arrive only through this return
        ' value.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),ImageInfo)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Utilities_ImageHelper_GetProportionalImageDimensionsForImageAsync(ByVal token As AuthenticationToken, ByVal oldInfo As ImageInfo, ByVal maxWidth As Integer, ByVal maxHeight As Integer)
        ' Forwards with a Nothing userState to the overload that takes a userState.
        Me.Utilities_ImageHelper_GetProportionalImageDimensionsForImageAsync(token, oldInfo, maxWidth, maxHeight, Nothing)
    End Sub
    
End Class
