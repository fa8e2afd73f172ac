' Client-side SOAP proxy operations for manufacturer email-template tags, price groups and
' vendors, each sending an authentication token with its request and receiving a possibly updated
' token back. Most operations come in three forms that build the same argument array and operation
' name: a blocking call, a Begin/End pair built on IAsyncResult, and an event-based Async call
' whose completion is raised through a per-operation event. Every reply is read from an object
' array in which index 0 holds the return value and index 1 holds the token, so the order of the
' wrapped response elements matters. The event-based form keeps one cached completion delegate per
' operation on the instance and reuses it for later calls.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization


Partial Public Class WebServices3
    Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
    
    ''' <summary>
    ''' The SOAP action string is split across lines with a concatenation, and the joined text must
    ''' match the action the server expects exactly, or the request is rejected. Document/literal
    ''' with wrapped parameters means token and instance become child elements of a single request
    ''' element, in the order they appear in the argument array below.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Contacts_Manufactur"& _ 
        "er_ReplacementTags", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Contacts_Manufacturer_ReplacementTags(ByRef token As AuthenticationToken, ByVal instance As Manufacturer) As EmailTemplateTag()
        ' Invoke blocks until the reply arrives and throws on a SOAP fault or transport error, so
        ' no partial result ever reaches the lines below. With wrapped style the array holds the
        ' return value first and then each ByRef parameter in declaration order, which is why the
        ' token sits at index 1.
        Dim results() As Object = Me.Invoke("Contacts_Manufacturer_ReplacementTags", New Object() {token, instance})
        ' The caller's token variable is overwritten with the one the server returned, so callers
        ' must keep using the updated reference for later calls. For example, if results is {tags,
        ' newToken}, the caller now holds newToken.
        token = CType(results(1),AuthenticationToken)
        ' If the server sends no tag elements, results(0) can be Nothing rather than an empty
        ' array, so callers should check before iterating.
        Return CType(results(0),EmailTemplateTag())
    End Function
    
    ''' <summary>
    ''' The token is passed ByVal here because nothing can be written back until the call completes;
    ''' the refreshed token is only available through the matching End call.
    ''' </summary>
    Public Function BeginContacts_Manufacturer_ReplacementTags(ByVal token As AuthenticationToken, ByVal instance As Manufacturer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Contacts_Manufacturer_ReplacementTags", New Object() {token, instance}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' asyncResult must come from BeginContacts_Manufacturer_ReplacementTags on this same instance;
    ''' EndInvoke waits if the call has not finished and rethrows any fault raised while it ran.
    ''' </summary>
    Public Function EndContacts_Manufacturer_ReplacementTags(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As EmailTemplateTag()
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),EmailTemplateTag())
    End Function
    
    ''' <summary>
    ''' Forwards with a Nothing userState, which gives the completion event no way to tell
    ''' overlapping calls of this operation apart.
    ''' </summary>
    Public Overloads Sub Contacts_Manufacturer_ReplacementTagsAsync(ByVal token As AuthenticationToken, ByVal instance As Manufacturer)
        Me.Contacts_Manufacturer_ReplacementTagsAsync(token, instance, Nothing)
    End Sub
    
    Public Overloads Sub Contacts_Manufacturer_ReplacementTagsAsync(ByVal token As AuthenticationToken, ByVal instance As Manufacturer, ByVal userState As Object)
        ' The completion delegate is created only on first use and then cached in the instance
        ' field, so repeated async calls share one delegate instead of allocating a new one each
        ' time.
        If (Me.Contacts_Manufacturer_ReplacementTagsOperationCompleted Is Nothing) Then
            Me.Contacts_Manufacturer_ReplacementTagsOperationCompleted = AddressOf Me.OnContacts_Manufacturer_ReplacementTagsOperationCompleted
        End If
        ' InvokeAsync returns at once and later runs the cached delegate through the
        ' synchronization context captured at this call, so a UI caller gets its completion on its
        ' own thread. The userState is handed back unchanged in the event args and is the only way
        ' to match a completion to its request.
        Me.InvokeAsync("Contacts_Manufacturer_ReplacementTags", New Object() {token, instance}, Me.Contacts_Manufacturer_ReplacementTagsOperationCompleted, userState)
    End Sub
    
    Private Sub OnContacts_Manufacturer_ReplacementTagsOperationCompleted(ByVal arg As Object)
        ' In Visual Basic the hidden CompletedEvent field is the event's delegate and is Nothing
        ' while no handler is attached; in that case the reply, including any error, is dropped
        ' without notice.
        If (Not (Me.Contacts_Manufacturer_ReplacementTagsCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Results, Error, Cancelled and UserState are passed on as-is, so when Error is set a
            ' handler must check it before reading results, because results(1) is the only place
            ' the updated token can come from.
            RaiseEvent Contacts_Manufacturer_ReplacementTagsCompleted(Me, New Contacts_Manufacturer_ReplacementTagsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Price group lookup by its bvin string, following the same request layout as the manufacturer
    ''' call above.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Contacts_PriceGroup"& _ 
        "_FindByBvin", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Contacts_PriceGroup_FindByBvin(ByRef token As AuthenticationToken, ByVal bvin As String) As PriceGroup
        ' The bvin is sent as given; an empty or unknown value is sent to the server with no check
        ' on the client side.
        Dim results() As Object = Me.Invoke("Contacts_PriceGroup_FindByBvin", New Object() {token, bvin})
        token = CType(results(1),AuthenticationToken)
        ' CType of a Nothing result to a class type yields Nothing, so a lookup that finds no
        ' price group returns Nothing instead of throwing.
        Return CType(results(0),PriceGroup)
    End Function
    
    ''' <summary>
    ''' Same argument array as the blocking call; keeping the two in step matters because the server
    ''' matches parameters by position under the wrapped element.
    ''' </summary>
    Public Function BeginContacts_PriceGroup_FindByBvin(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Contacts_PriceGroup_FindByBvin", New Object() {token, bvin}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Pair with the IAsyncResult from BeginContacts_PriceGroup_FindByBvin; the token comes back
    ''' from results(1) just as in the blocking form.
    ''' </summary>
    Public Function EndContacts_PriceGroup_FindByBvin(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As PriceGroup
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),PriceGroup)
    End Function
    
    Public Overloads Sub Contacts_PriceGroup_FindByBvinAsync(ByVal token As AuthenticationToken, ByVal bvin As String)
        Me.Contacts_PriceGroup_FindByBvinAsync(token, bvin, Nothing)
    End Sub
    
    ''' <summary>
    ''' The cached delegate is shared by all FindByBvin calls on this instance, so concurrent
    ''' lookups are told apart only by the userState passed here.
    ''' </summary>
    Public Overloads Sub Contacts_PriceGroup_FindByBvinAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal userState As Object)
        If (Me.Contacts_PriceGroup_FindByBvinOperationCompleted Is Nothing) Then
            Me.Contacts_PriceGroup_FindByBvinOperationCompleted = AddressOf Me.OnContacts_PriceGroup_FindByBvinOperationCompleted
        End If
        Me.InvokeAsync("Contacts_PriceGroup_FindByBvin", New Object() {token, bvin}, Me.Contacts_PriceGroup_FindByBvinOperationCompleted, userState)
    End Sub
    
    Private Sub OnContacts_PriceGroup_FindByBvinOperationCompleted(ByVal arg As Object)
        ' With no subscriber, the finished lookup is dropped here and the refreshed token it
        ' carried is lost.
        If (Not (Me.Contacts_PriceGroup_FindByBvinCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Contacts_PriceGroup_FindByBvinCompleted(Me, New Contacts_PriceGroup_FindByBvinCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Fetches every price group; the request carries only the token, so the argument array has a
    ''' single element.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Contacts_PriceGroup"& _ 
        "_FindAll", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Contacts_PriceGroup_FindAll(ByRef token As AuthenticationToken) As PriceGroup()
        ' Even with one argument, the reply array still has two entries: the price group array at
        ' index 0 and the token at index 1.
        Dim results() As Object = Me.Invoke("Contacts_PriceGroup_FindAll", New Object() {token})
        token = CType(results(1),AuthenticationToken)
        ' For example, a server reply listing three groups yields a three-element array; a reply
        ' with no group elements may give Nothing instead of an empty array.
        Return CType(results(0),PriceGroup())
    End Function
    
    Public Function BeginContacts_PriceGroup_FindAll(ByVal token As AuthenticationToken, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Only the token is sent, so callback and asyncState are the only other inputs for the
        ' Begin form.
        Return Me.BeginInvoke("Contacts_PriceGroup_FindAll", New Object() {token}, callback, asyncState)
    End Function
    
    Public Function EndContacts_PriceGroup_FindAll(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As PriceGroup()
        ' EndInvoke raises any fault from the call here, on the thread that calls End, not inside
        ' the callback given to Begin.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),PriceGroup())
    End Function
    
    Public Overloads Sub Contacts_PriceGroup_FindAllAsync(ByVal token As AuthenticationToken)
        ' Forwards with a Nothing userState.
        Me.Contacts_PriceGroup_FindAllAsync(token, Nothing)
    End Sub
    
    Public Overloads Sub Contacts_PriceGroup_FindAllAsync(ByVal token As AuthenticationToken, ByVal userState As Object)
        ' The delegate is created once per instance and reused, as with the other operations in
        ' this class.
        If (Me.Contacts_PriceGroup_FindAllOperationCompleted Is Nothing) Then
            Me.Contacts_PriceGroup_FindAllOperationCompleted = AddressOf Me.OnContacts_PriceGroup_FindAllOperationCompleted
        End If
        Me.InvokeAsync("Contacts_PriceGroup_FindAll", New Object() {token}, Me.Contacts_PriceGroup_FindAllOperationCompleted, userState)
    End Sub
    
    Private Sub OnContacts_PriceGroup_FindAllOperationCompleted(ByVal arg As Object)
        ' Without a handler, the fetched list and any error go unreported.
        If (Not (Me.Contacts_PriceGroup_FindAllCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Contacts_PriceGroup_FindAllCompleted(Me, New Contacts_PriceGroup_FindAllCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Creates a price group on the server; the outcome comes back as a Boolean, separate from the
    ''' exception thrown on a SOAP fault.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Contacts_PriceGroup"& _ 
        "_Insert", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Contacts_PriceGroup_Insert(ByRef token As AuthenticationToken, ByVal item As PriceGroup) As Boolean
        ' The PriceGroup is serialized as a child of the wrapped request element, so its public
        ' serializable members decide what the server receives.
        Dim results() As Object = Me.Invoke("Contacts_PriceGroup_Insert", New Object() {token, item})
        token = CType(results(1),AuthenticationToken)
        ' CType of a Nothing result to Boolean gives False in Visual Basic, so a missing return
        ' element reads the same as a refused insert.
        Return CType(results(0),Boolean)
    End Function
    
    Public Function BeginContacts_PriceGroup_Insert(ByVal token As AuthenticationToken, ByVal item As PriceGroup, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' The item is serialized when the request is sent; changing it after Begin returns may or
        ' may not affect what is sent, so leave it unchanged until End.
        Return Me.BeginInvoke("Contacts_PriceGroup_Insert", New Object() {token, item}, callback, asyncState)
    End Function
    
    Public Function EndContacts_PriceGroup_Insert(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' A False return here is an answer from the server, while transport or SOAP failures are
        ' thrown from EndInvoke.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    Public Overloads Sub Contacts_PriceGroup_InsertAsync(ByVal token As AuthenticationToken, ByVal item As PriceGroup)
        Me.Contacts_PriceGroup_InsertAsync(token, item, Nothing)
    End Sub
    
    Public Overloads Sub Contacts_PriceGroup_InsertAsync(ByVal token As AuthenticationToken, ByVal item As PriceGroup, ByVal userState As Object)
        ' Lazy one-time creation of the insert completion delegate, reused for later inserts.
        If (Me.Contacts_PriceGroup_InsertOperationCompleted Is Nothing) Then
            Me.Contacts_PriceGroup_InsertOperationCompleted = AddressOf Me.OnContacts_PriceGroup_InsertOperationCompleted
        End If
        ' The event-based insert reports its Boolean result only through the completed event args;
        ' nothing is returned from this Sub.
        Me.InvokeAsync("Contacts_PriceGroup_Insert", New Object() {token, item}, Me.Contacts_PriceGroup_InsertOperationCompleted, userState)
    End Sub
    
    Private Sub OnContacts_PriceGroup_InsertOperationCompleted(ByVal arg As Object)
        ' No handler means the insert still runs on the server, but its outcome and any error are
        ' never seen by the client.
        If (Not (Me.Contacts_PriceGroup_InsertCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Contacts_PriceGroup_InsertCompleted(Me, New Contacts_PriceGroup_InsertCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Updates an existing price group; the request layout and the Boolean reply match the insert
    ''' operation.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Contacts_PriceGroup"& _ 
        "_Update", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Contacts_PriceGroup_Update(ByRef token As AuthenticationToken, ByVal item As PriceGroup) As Boolean
        ' The server identifies which price group to change from the serialized item, since no
        ' separate key is passed.
        Dim results() As Object = Me.Invoke("Contacts_PriceGroup_Update", New Object() {token, item})
        token = CType(results(1),AuthenticationToken)
        ' As with insert, a missing return element converts to False.
        Return CType(results(0),Boolean)
    End Function
    
    Public Function BeginContacts_PriceGroup_Update(ByVal token As AuthenticationToken, ByVal item As PriceGroup, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Same argument order as the blocking update; the refreshed token is returned only by the
        ' matching End call.
        Return Me.BeginInvoke("Contacts_PriceGroup_Update", New Object() {token, item}, callback, asyncState)
    End Function
    
    Public Function EndContacts_PriceGroup_Update(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' EndInvoke rethrows any fault from the update, so a False result here means the server
        ' answered normally.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    Public Overloads Sub Contacts_PriceGroup_UpdateAsync(ByVal token As AuthenticationToken, ByVal item As PriceGroup)
        Me.Contacts_PriceGroup_UpdateAsync(token, item, Nothing)
    End Sub
    
    Public Overloads Sub Contacts_PriceGroup_UpdateAsync(ByVal token As AuthenticationToken, ByVal item As PriceGroup, ByVal userState As Object)
        ' The update delegate is cached on first use, like those of the other operations.
        If (Me.Contacts_PriceGroup_UpdateOperationCompleted Is Nothing) Then
            Me.Contacts_PriceGroup_UpdateOperationCompleted = AddressOf Me.OnContacts_PriceGroup_UpdateOperationCompleted
        End If
        ' The userState comes back in the completion args and is the only thing that ties a
        ' completion to this particular update.
        Me.InvokeAsync("Contacts_PriceGroup_Update", New Object() {token, item}, Me.Contacts_PriceGroup_UpdateOperationCompleted, userState)
    End Sub
    
    Private Sub OnContacts_PriceGroup_UpdateOperationCompleted(ByVal arg As Object)
        ' The update result is dropped silently when no completion handler is attached.
        If (Not (Me.Contacts_PriceGroup_UpdateCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Contacts_PriceGroup_UpdateCompleted(Me, New Contacts_PriceGroup_UpdateCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Deletes a price group by bvin rather than by a full object, so only the key string and the
    ''' token are sent.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Contacts_PriceGroup"& _ 
        "_Delete", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Contacts_PriceGroup_Delete(ByRef token As AuthenticationToken, ByVal bvin As String) As Boolean
        ' An empty or unknown bvin is still sent; what the server returns for it is carried in the
        ' Boolean result.
        Dim results() As Object = Me.Invoke("Contacts_PriceGroup_Delete", New Object() {token, bvin})
        token = CType(results(1),AuthenticationToken)
        ' False can mean either a refusal from the server or a missing return element, because
        ' both convert to False.
        Return CType(results(0),Boolean)
    End Function
    
    Public Function BeginContacts_PriceGroup_Delete(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Same two-element argument array as the blocking delete.
        Return Me.BeginInvoke("Contacts_PriceGroup_Delete", New Object() {token, bvin}, callback, asyncState)
    End Function
    
    Public Function EndContacts_PriceGroup_Delete(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' The token must be read back from results(1) here, since the Begin call could not update
        ' the caller's variable.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    Public Overloads Sub Contacts_PriceGroup_DeleteAsync(ByVal token As AuthenticationToken, ByVal bvin As String)
        Me.Contacts_PriceGroup_DeleteAsync(token, bvin, Nothing)
    End Sub
    
    Public Overloads Sub Contacts_PriceGroup_DeleteAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal userState As Object)
        ' The delete delegate is created only once and shared by every async delete on this
        ' instance.
        If (Me.Contacts_PriceGroup_DeleteOperationCompleted Is Nothing) Then
            Me.Contacts_PriceGroup_DeleteOperationCompleted = AddressOf Me.OnContacts_PriceGroup_DeleteOperationCompleted
        End If
        ' Completion is raised through the context captured at this call, together with the given
        ' userState.
        Me.InvokeAsync("Contacts_PriceGroup_Delete", New Object() {token, bvin}, Me.Contacts_PriceGroup_DeleteOperationCompleted, userState)
    End Sub
    
    Private Sub OnContacts_PriceGroup_DeleteOperationCompleted(ByVal arg As Object)
        ' Without a subscriber the delete still happens on the server, but its result is
        ' discarded.
        If (Not (Me.Contacts_PriceGroup_DeleteCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Contacts_PriceGroup_DeleteCompleted(Me, New Contacts_PriceGroup_DeleteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Vendor lookup by bvin, with the same layout and Nothing-on-missing behavior as the price
    ''' group lookup.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Contacts_Vendor_Find"& _ 
        "ByBvin", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Contacts_Vendor_FindByBvin(ByRef token As AuthenticationToken, ByVal bvin As String) As Vendor
        ' Argument order token then bvin must match the server's wrapped request element.
        Dim results() As Object = Me.Invoke("Contacts_Vendor_FindByBvin", New Object() {token, bvin})
        token = CType(results(1),AuthenticationToken)
        ' A reply without a vendor element converts to Nothing rather than throwing.
        Return CType(results(0),Vendor)
    End Function
    
    Public Function BeginContacts_Vendor_FindByBvin(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' The Begin form sends the same token and bvin; the updated token is only read in the End
        ' call.
        Return Me.BeginInvoke("Contacts_Vendor_FindByBvin", New Object() {token, bvin}, callback, asyncState)
    End Function
    
    Public Function EndContacts_Vendor_FindByBvin(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Vendor
        ' EndInvoke waits for the call to finish and rethrows any fault, so results is only read
        ' after a successful reply.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Vendor)
    End Function
    
    Public Overloads Sub Contacts_Vendor_FindByBvinAsync(ByVal token As AuthenticationToken, ByVal bvin As String)
        Me.Contacts_Vendor_FindByBvinAsync(token, bvin, Nothing)
    End Sub
    
    Public Overloads Sub Contacts_Vendor_FindByBvinAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal userState As Object)
        ' Lazily builds and caches the vendor lookup completion delegate.
        If (Me.Contacts_Vendor_FindByBvinOperationCompleted Is Nothing) Then
            Me.Contacts_Vendor_FindByBvinOperationCompleted = AddressOf Me.OnContacts_Vendor_FindByBvinOperationCompleted
        End If
        Me.InvokeAsync("Contacts_Vendor_FindByBvin", New Object() {token, bvin}, Me.Contacts_Vendor_FindByBvinOperationCompleted, userState)
    End Sub
    
    Private Sub OnContacts_Vendor_FindByBvinOperationCompleted(ByVal arg As Object)
        ' When no handler is attached, the looked-up vendor and any error are dropped.
        If (Not (Me.Contacts_Vendor_FindByBvinCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Contacts_Vendor_FindByBvinCompleted(Me, New Contacts_Vendor_FindByBvinCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Creates a vendor; the Boolean reply and the fault handling work as in the price group
    ''' insert.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Contacts_Vendor_Inse"& _ 
        "rt", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Contacts_Vendor_Insert(ByRef token As AuthenticationToken, ByVal v As Vendor) As Boolean
        ' The vendor parameter v is serialized under the wrapped request element in second
        ' position, after the token.
        Dim results() As Object = Me.Invoke("Contacts_Vendor_Insert", New Object() {token, v})
        token = CType(results(1),AuthenticationToken)
        ' A missing return element converts to False, the same value as a refused insert.
        Return CType(results(0),Boolean)
    End Function
    
    Public Function BeginContacts_Vendor_Insert(ByVal token As AuthenticationToken, ByVal v As Vendor, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Begin form of the vendor insert; leave v unchanged until End, because serialization
        ' happens when the request is sent.
        Return Me.BeginInvoke("Contacts_Vendor_Insert", New Object() {token, v}, callback, asyncState)
    End Function
    
    Public Function EndContacts_Vendor_Insert(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' Faults from the vendor insert surface here when End is called.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    Public Overloads Sub Contacts_Vendor_InsertAsync(ByVal token As AuthenticationToken, ByVal v As Vendor)
        Me.Contacts_Vendor_InsertAsync(token, v, Nothing)
    End Sub
    
    Public Overloads Sub Contacts_Vendor_InsertAsync(ByVal token As AuthenticationToken, ByVal v As Vendor, ByVal userState As Object)
        ' Cached once per instance and then reused for later vendor inserts.
        If (Me.Contacts_Vendor_InsertOperationCompleted Is Nothing) Then
            Me.Contacts_Vendor_InsertOperationCompleted = AddressOf Me.OnContacts_Vendor_InsertOperationCompleted
        End If
        Me.InvokeAsync("Contacts_Vendor_Insert", New Object() {token, v}, Me.Contacts_Vendor_InsertOperationCompleted, userState)
    End Sub
    
    Private Sub OnContacts_Vendor_InsertOperationCompleted(ByVal arg As Object)
        ' The vendor insert outcome is discarded when nothing is subscribed to its completed
        ' event.
        If (Not (Me.Contacts_Vendor_InsertCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Contacts_Vendor_InsertCompleted(Me, New Contacts_Vendor_InsertCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Updates an existing vendor with the same token handling and Boolean reply as the other
    ''' update calls.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Contacts_Vendor_Upda"& _ 
        "te", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Contacts_Vendor_Update(ByRef token As AuthenticationToken, ByVal v As Vendor) As Boolean
        ' The server identifies which vendor to change from the serialized v, since no separate
        ' key is passed.
        Dim results() As Object = Me.Invoke("Contacts_Vendor_Update", New Object() {token, v})
        token = CType(results(1),AuthenticationToken)
        ' False here covers both a server refusal and an absent return element.
        Return CType(results(0),Boolean)
    End Function
    
    Public Function BeginContacts_Vendor_Update(ByVal token As AuthenticationToken, ByVal v As Vendor, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Begin form of the vendor update with the same two-element argument array.
        Return Me.BeginInvoke("Contacts_Vendor_Update", New Object() {token, v}, callback, asyncState)
    End Function
    
    Public Function EndContacts_Vendor_Update(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' Any fault from the vendor update is rethrown here, before the token and result are read.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    Public Overloads Sub Contacts_Vendor_UpdateAsync(ByVal token As AuthenticationToken, ByVal v As Vendor)
        ' Forwards to the overload that takes a userState, passing Nothing, so completions of
        ' overlapping vendor updates cannot be told apart by state.
        Me.Contacts_Vendor_UpdateAsync(token, v, Nothing)
    End Sub
    
End Class
