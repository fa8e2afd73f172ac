' Client-side SOAP proxy calls for remote mailing-list and mailing-list-member operations:
' deleting a list, checking an address against a list, exporting and importing a list as
' comma-delimited text, fetching a member's replacement tags, and finding, inserting and updating
' a member. Each operation has three calling styles, and all of them go through the
' SoapHttpClientProtocol base: a blocking call through Invoke, a Begin/End pair through
' BeginInvoke and EndInvoke, and an event-based Async call through InvokeAsync that reports back
' by raising a Completed event. Every operation sends an AuthenticationToken first and gets a
' token back in the response, so callers should carry forward the token each call returns. The
' per-operation OperationCompleted delegate fields and Completed events are the state the async
' paths share.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization


Partial Public Class WebServices3
    Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
    
    ''' <summary>
    ''' The two string pieces join into one SOAP action. Literal use with wrapped parameters means
    ''' the request body is one element named after the operation in the request namespace, holding
    ''' token and bvin as child elements in declaration order. Invoke finds this attribute through
    ''' the method name it is given, so the name string used by every variant below must keep
    ''' matching this method's name.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Contacts_MailingLis"& _ 
        "t_Delete", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Contacts_MailingList_Delete(ByRef token As AuthenticationToken, ByVal bvin As String) As Boolean
        ' Invoke serializes the arguments in the order of this method's parameters. It returns an
        ' array whose element 0 is the return value, followed by the ByRef parameters in order;
        ' token is the only ByRef one here, hence index 1.
        Dim results() As Object = Me.Invoke("Contacts_MailingList_Delete", New Object() {token, bvin})
        ' Overwrite the caller's token with the one the server sent back, so the next call uses
        ' the returned value; without this line the caller would keep the token it sent.
        token = CType(results(1),AuthenticationToken)
        ' If results(0) is Nothing, CType to Boolean yields False rather than throwing.
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Starts the same request without blocking. Token is ByVal here because the returned token can
    ''' only be read once the response arrives, through EndContacts_MailingList_Delete.
    ''' </summary>
    Public Function BeginContacts_MailingList_Delete(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Contacts_MailingList_Delete", New Object() {token, bvin}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Must be given the IAsyncResult returned by the matching Begin call. It blocks until the
    ''' response is in, and a SOAP or transport error surfaces here as an exception rather than in
    ''' the Begin call.
    ''' </summary>
    Public Function EndContacts_MailingList_Delete(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        ' Same array layout as the blocking call: element 1 is the returned token and element 0 is
        ' the Boolean.
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Convenience overload that passes Nothing as the user state, so handlers cannot tell
    ''' overlapping calls apart by UserState.
    ''' </summary>
    Public Overloads Sub Contacts_MailingList_DeleteAsync(ByVal token As AuthenticationToken, ByVal bvin As String)
        Me.Contacts_MailingList_DeleteAsync(token, bvin, Nothing)
    End Sub
    
    Public Overloads Sub Contacts_MailingList_DeleteAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal userState As Object)
        ' The callback delegate is built once per proxy instance and cached in this field, so
        ' later async calls reuse it instead of creating a new one each time.
        If (Me.Contacts_MailingList_DeleteOperationCompleted Is Nothing) Then
            Me.Contacts_MailingList_DeleteOperationCompleted = AddressOf Me.OnContacts_MailingList_DeleteOperationCompleted
        End If
        ' Returns at once. When the call finishes, the base class invokes the cached delegate with
        ' an InvokeCompletedEventArgs, posted through the synchronization context captured when
        ' the call began, such as a UI thread.
        Me.InvokeAsync("Contacts_MailingList_Delete", New Object() {token, bvin}, Me.Contacts_MailingList_DeleteOperationCompleted, userState)
    End Sub
    
    Private Sub OnContacts_MailingList_DeleteOperationCompleted(ByVal arg As Object)
        ' Tests the hidden backing field of the Completed event. With no subscriber, the outcome
        ' is dropped, including any error, and nothing else reports it.
        If (Not (Me.Contacts_MailingList_DeleteCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Results, Error, Cancelled and UserState are forwarded unchanged. Results has the
            ' same layout as the blocking call's array, with the return value at 0 and the token
            ' at 1, and handlers should check Error before reading it.
            RaiseEvent Contacts_MailingList_DeleteCompleted(Me, New Contacts_MailingList_DeleteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' The list id and the email address travel as separate child elements after the token, and the
    ''' whole answer is the single Boolean return value.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Contacts_MailingLis"& _ 
        "t_CheckMembership", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Contacts_MailingList_CheckMembership(ByRef token As AuthenticationToken, ByVal listId As String, ByVal emailAddress As String) As Boolean
        ' Argument order must stay token, listId, emailAddress, because Invoke pairs values with
        ' parameters by position. Swapping the two strings would still compile but would send each
        ' value under the other element name.
        Dim results() As Object = Me.Invoke("Contacts_MailingList_CheckMembership", New Object() {token, listId, emailAddress})
        token = CType(results(1),AuthenticationToken)
        ' A Nothing result also casts to False, so this return value alone does not separate an
        ' absent value from a negative answer.
        Return CType(results(0),Boolean)
    End Function
    
    Public Function BeginContacts_MailingList_CheckMembership(ByVal token As AuthenticationToken, ByVal listId As String, ByVal emailAddress As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Carries the same three values as the blocking call; the refreshed token is obtained only
        ' by passing a variable to EndContacts_MailingList_CheckMembership.
        Return Me.BeginInvoke("Contacts_MailingList_CheckMembership", New Object() {token, listId, emailAddress}, callback, asyncState)
    End Function
    
    Public Function EndContacts_MailingList_CheckMembership(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        ' The token must be read from index 1 even though this operation has three inputs, because
        ' only ByRef parameters appear after the return value.
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    Public Overloads Sub Contacts_MailingList_CheckMembershipAsync(ByVal token As AuthenticationToken, ByVal listId As String, ByVal emailAddress As String)
        ' Forwards with a Nothing user state; use the four-argument overload to correlate several
        ' pending checks in one handler.
        Me.Contacts_MailingList_CheckMembershipAsync(token, listId, emailAddress, Nothing)
    End Sub
    
    Public Overloads Sub Contacts_MailingList_CheckMembershipAsync(ByVal token As AuthenticationToken, ByVal listId As String, ByVal emailAddress As String, ByVal userState As Object)
        ' Each operation keeps its own delegate field, so every completion is routed to its own
        ' handler and event rather than to a shared one.
        If (Me.Contacts_MailingList_CheckMembershipOperationCompleted Is Nothing) Then
            Me.Contacts_MailingList_CheckMembershipOperationCompleted = AddressOf Me.OnContacts_MailingList_CheckMembershipOperationCompleted
        End If
        Me.InvokeAsync("Contacts_MailingList_CheckMembership", New Object() {token, listId, emailAddress}, Me.Contacts_MailingList_CheckMembershipOperationCompleted, userState)
    End Sub
    
    Private Sub OnContacts_MailingList_CheckMembershipOperationCompleted(ByVal arg As Object)
        If (Not (Me.Contacts_MailingList_CheckMembershipCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Wrapped in this operation's own event args type, so subscribers to the membership
            ' event never see another operation's results.
            RaiseEvent Contacts_MailingList_CheckMembershipCompleted(Me, New Contacts_MailingList_CheckMembershipCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Returns a String rather than a Boolean. The whole MailingList object is serialized into the
    ''' request, and onlyExportEmail is passed straight through as a child element.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Contacts_MailingLis"& _ 
        "t_ExportToCommaDelimited", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Contacts_MailingList_ExportToCommaDelimited(ByRef token As AuthenticationToken, ByVal instance As MailingList, ByVal onlyExportEmail As Boolean) As String
        Dim results() As Object = Me.Invoke("Contacts_MailingList_ExportToCommaDelimited", New Object() {token, instance, onlyExportEmail})
        token = CType(results(1),AuthenticationToken)
        ' CType to String of a Nothing result gives Nothing, not an empty string, so callers
        ' should handle Nothing before writing the text anywhere.
        Return CType(results(0),String)
    End Function
    
    Public Function BeginContacts_MailingList_ExportToCommaDelimited(ByVal token As AuthenticationToken, ByVal instance As MailingList, ByVal onlyExportEmail As Boolean, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' The instance is serialized when the request is sent, so changes made to it after this
        ' call returns are not guaranteed to be reflected in the request.
        Return Me.BeginInvoke("Contacts_MailingList_ExportToCommaDelimited", New Object() {token, instance, onlyExportEmail}, callback, asyncState)
    End Function
    
    Public Function EndContacts_MailingList_ExportToCommaDelimited(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As String
        Dim results() As Object = Me.EndInvoke(asyncResult)
        ' Both values come from the one array EndInvoke returns, so reading the token before the
        ' text does not change either result.
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),String)
    End Function
    
    Public Overloads Sub Contacts_MailingList_ExportToCommaDelimitedAsync(ByVal token As AuthenticationToken, ByVal instance As MailingList, ByVal onlyExportEmail As Boolean)
        ' Forwards with a Nothing user state to the overload that does the work.
        Me.Contacts_MailingList_ExportToCommaDelimitedAsync(token, instance, onlyExportEmail, Nothing)
    End Sub
    
    Public Overloads Sub Contacts_MailingList_ExportToCommaDelimitedAsync(ByVal token As AuthenticationToken, ByVal instance As MailingList, ByVal onlyExportEmail As Boolean, ByVal userState As Object)
        ' Lazily creates this operation's callback on its first async call; the field stays set
        ' for the life of the proxy.
        If (Me.Contacts_MailingList_ExportToCommaDelimitedOperationCompleted Is Nothing) Then
            Me.Contacts_MailingList_ExportToCommaDelimitedOperationCompleted = AddressOf Me.OnContacts_MailingList_ExportToCommaDelimitedOperationCompleted
        End If
        Me.InvokeAsync("Contacts_MailingList_ExportToCommaDelimited", New Object() {token, instance, onlyExportEmail}, Me.Contacts_MailingList_ExportToCommaDelimitedOperationCompleted, userState)
    End Sub
    
    Private Sub OnContacts_MailingList_ExportToCommaDelimitedOperationCompleted(ByVal arg As Object)
        If (Not (Me.Contacts_MailingList_ExportToCommaDelimitedCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The exported text sits inside Results at index 0, next to the returned token.
            RaiseEvent Contacts_MailingList_ExportToCommaDelimitedCompleted(Me, New Contacts_MailingList_ExportToCommaDelimitedCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' The whole comma-delimited input is sent as one string element in a single request, together
    ''' with the serialized MailingList it applies to.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Contacts_MailingLis"& _ 
        "t_ImportFromCommaDelimited", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Contacts_MailingList_ImportFromCommaDelimited(ByRef token As AuthenticationToken, ByVal instance As MailingList, ByVal inputText As String) As Boolean
        ' A transport or SOAP fault throws from Invoke, so reaching the next line means a response
        ' was received and parsed.
        Dim results() As Object = Me.Invoke("Contacts_MailingList_ImportFromCommaDelimited", New Object() {token, instance, inputText})
        token = CType(results(1),AuthenticationToken)
        ' The Boolean at index 0 is the server's reply; as elsewhere, a Nothing value casts to
        ' False.
        Return CType(results(0),Boolean)
    End Function
    
    Public Function BeginContacts_MailingList_ImportFromCommaDelimited(ByVal token As AuthenticationToken, ByVal instance As MailingList, ByVal inputText As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Same payload as the blocking import; keep the array order in step with the parameter
        ' list of Contacts_MailingList_ImportFromCommaDelimited.
        Return Me.BeginInvoke("Contacts_MailingList_ImportFromCommaDelimited", New Object() {token, instance, inputText}, callback, asyncState)
    End Function
    
    Public Function EndContacts_MailingList_ImportFromCommaDelimited(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        ' Must be called once per Begin call with that call's IAsyncResult. The token from the
        ' response is written back through the ByRef parameter.
        Return CType(results(0),Boolean)
    End Function
    
    Public Overloads Sub Contacts_MailingList_ImportFromCommaDelimitedAsync(ByVal token As AuthenticationToken, ByVal instance As MailingList, ByVal inputText As String)
        Me.Contacts_MailingList_ImportFromCommaDelimitedAsync(token, instance, inputText, Nothing)
    End Sub
    
    Public Overloads Sub Contacts_MailingList_ImportFromCommaDelimitedAsync(ByVal token As AuthenticationToken, ByVal instance As MailingList, ByVal inputText As String, ByVal userState As Object)
        If (Me.Contacts_MailingList_ImportFromCommaDelimitedOperationCompleted Is Nothing) Then
            Me.Contacts_MailingList_ImportFromCommaDelimitedOperationCompleted = AddressOf Me.OnContacts_MailingList_ImportFromCommaDelimitedOperationCompleted
        End If
        ' InvokeAsync looks up the operation by the same name string as the blocking call, so the
        ' attribute on Contacts_MailingList_ImportFromCommaDelimited governs this path too.
        Me.InvokeAsync("Contacts_MailingList_ImportFromCommaDelimited", New Object() {token, instance, inputText}, Me.Contacts_MailingList_ImportFromCommaDelimitedOperationCompleted, userState)
    End Sub
    
    Private Sub OnContacts_MailingList_ImportFromCommaDelimitedOperationCompleted(ByVal arg As Object)
        If (Not (Me.Contacts_MailingList_ImportFromCommaDelimitedCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Error, when set, carries the failure that the blocking call would have thrown.
            RaiseEvent Contacts_MailingList_ImportFromCommaDelimitedCompleted(Me, New Contacts_MailingList_ImportFromCommaDelimitedCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Sends a whole MailingListMember and receives an array of EmailTemplateTag built by the
    ''' server for that member.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Contacts_MailingLis"& _ 
        "tMember_ReplacementTags", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Contacts_MailingListMember_ReplacementTags(ByRef token As AuthenticationToken, ByVal instance As MailingListMember) As EmailTemplateTag()
        Dim results() As Object = Me.Invoke("Contacts_MailingListMember_ReplacementTags", New Object() {token, instance})
        token = CType(results(1),AuthenticationToken)
        ' The cast is to the array type, so the deserialized array is returned directly. A Nothing
        ' result comes back as Nothing rather than an empty array, so check it before looping.
        Return CType(results(0),EmailTemplateTag())
    End Function
    
    Public Function BeginContacts_MailingListMember_ReplacementTags(ByVal token As AuthenticationToken, ByVal instance As MailingListMember, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Token goes out ByVal; pair this with EndContacts_MailingListMember_ReplacementTags to
        ' receive both the array and the returned token.
        Return Me.BeginInvoke("Contacts_MailingListMember_ReplacementTags", New Object() {token, instance}, callback, asyncState)
    End Function
    
    Public Function EndContacts_MailingListMember_ReplacementTags(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As EmailTemplateTag()
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        ' Same cast as the blocking call, with the same Nothing case for a missing array.
        Return CType(results(0),EmailTemplateTag())
    End Function
    
    Public Overloads Sub Contacts_MailingListMember_ReplacementTagsAsync(ByVal token As AuthenticationToken, ByVal instance As MailingListMember)
        Me.Contacts_MailingListMember_ReplacementTagsAsync(token, instance, Nothing)
    End Sub
    
    Public Overloads Sub Contacts_MailingListMember_ReplacementTagsAsync(ByVal token As AuthenticationToken, ByVal instance As MailingListMember, ByVal userState As Object)
        ' The cached callback is specific to this operation and is not shared with the list
        ' operations above.
        If (Me.Contacts_MailingListMember_ReplacementTagsOperationCompleted Is Nothing) Then
            Me.Contacts_MailingListMember_ReplacementTagsOperationCompleted = AddressOf Me.OnContacts_MailingListMember_ReplacementTagsOperationCompleted
        End If
        Me.InvokeAsync("Contacts_MailingListMember_ReplacementTags", New Object() {token, instance}, Me.Contacts_MailingListMember_ReplacementTagsOperationCompleted, userState)
    End Sub
    
    Private Sub OnContacts_MailingListMember_ReplacementTagsOperationCompleted(ByVal arg As Object)
        If (Not (Me.Contacts_MailingListMember_ReplacementTagsCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The tag array reaches handlers inside Results at index 0, already deserialized.
            RaiseEvent Contacts_MailingListMember_ReplacementTagsCompleted(Me, New Contacts_MailingListMember_ReplacementTagsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Looks a member up by bvin and returns a deserialized MailingListMember. That object is built
    ''' on the client from the response, so changing it affects nothing remote until it is sent
    ''' back, for example through Contacts_MailingListMember_Update.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Contacts_MailingLis"& _ 
        "tMember_FindByBvin", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Contacts_MailingListMember_FindByBvin(ByRef token As AuthenticationToken, ByVal bvin As String) As MailingListMember
        Dim results() As Object = Me.Invoke("Contacts_MailingListMember_FindByBvin", New Object() {token, bvin})
        token = CType(results(1),AuthenticationToken)
        ' If the response carries no member, results(0) is Nothing and so is the return value, so
        ' check before dereferencing.
        Return CType(results(0),MailingListMember)
    End Function
    
    Public Function BeginContacts_MailingListMember_FindByBvin(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' The lookup key is the only input besides the token.
        Return Me.BeginInvoke("Contacts_MailingListMember_FindByBvin", New Object() {token, bvin}, callback, asyncState)
    End Function
    
    Public Function EndContacts_MailingListMember_FindByBvin(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As MailingListMember
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        ' Returns Nothing under the same condition as the blocking lookup.
        Return CType(results(0),MailingListMember)
    End Function
    
    Public Overloads Sub Contacts_MailingListMember_FindByBvinAsync(ByVal token As AuthenticationToken, ByVal bvin As String)
        Me.Contacts_MailingListMember_FindByBvinAsync(token, bvin, Nothing)
    End Sub
    
    Public Overloads Sub Contacts_MailingListMember_FindByBvinAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal userState As Object)
        ' Lazily creates this operation's callback the first time a lookup is started
        ' asynchronously.
        If (Me.Contacts_MailingListMember_FindByBvinOperationCompleted Is Nothing) Then
            Me.Contacts_MailingListMember_FindByBvinOperationCompleted = AddressOf Me.OnContacts_MailingListMember_FindByBvinOperationCompleted
        End If
        Me.InvokeAsync("Contacts_MailingListMember_FindByBvin", New Object() {token, bvin}, Me.Contacts_MailingListMember_FindByBvinOperationCompleted, userState)
    End Sub
    
    Private Sub OnContacts_MailingListMember_FindByBvinOperationCompleted(ByVal arg As Object)
        If (Not (Me.Contacts_MailingListMember_FindByBvinCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Handlers receive the looked-up member inside Results at index 0, or Nothing when
            ' none came back.
            RaiseEvent Contacts_MailingListMember_FindByBvinCompleted(Me, New Contacts_MailingListMember_FindByBvinCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' The member is sent under the parameter name m. With literal wrapped style, the child element
    ''' is named after the parameter, so renaming m changes the request format.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Contacts_MailingLis"& _ 
        "tMember_Insert", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Contacts_MailingListMember_Insert(ByRef token As AuthenticationToken, ByVal m As MailingListMember) As Boolean
        ' Only token is ByRef, so the array holds just the Boolean and the returned token.
        Dim results() As Object = Me.Invoke("Contacts_MailingListMember_Insert", New Object() {token, m})
        token = CType(results(1),AuthenticationToken)
        ' The member object passed in is not refreshed from the response; any values the server
        ' assigns to it are not copied back by this call.
        Return CType(results(0),Boolean)
    End Function
    
    Public Function BeginContacts_MailingListMember_Insert(ByVal token As AuthenticationToken, ByVal m As MailingListMember, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' The member is serialized when the request is sent, not when this method is called.
        Return Me.BeginInvoke("Contacts_MailingListMember_Insert", New Object() {token, m}, callback, asyncState)
    End Function
    
    Public Function EndContacts_MailingListMember_Insert(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        ' The Boolean reports the insert result; the token is written back just before it.
        Return CType(results(0),Boolean)
    End Function
    
    Public Overloads Sub Contacts_MailingListMember_InsertAsync(ByVal token As AuthenticationToken, ByVal m As MailingListMember)
        Me.Contacts_MailingListMember_InsertAsync(token, m, Nothing)
    End Sub
    
    Public Overloads Sub Contacts_MailingListMember_InsertAsync(ByVal token As AuthenticationToken, ByVal m As MailingListMember, ByVal userState As Object)
        If (Me.Contacts_MailingListMember_InsertOperationCompleted Is Nothing) Then
            Me.Contacts_MailingListMember_InsertOperationCompleted = AddressOf Me.OnContacts_MailingListMember_InsertOperationCompleted
        End If
        ' Uses the same operation name as the blocking insert, so both paths share one SOAP action
        ' and request shape.
        Me.InvokeAsync("Contacts_MailingListMember_Insert", New Object() {token, m}, Me.Contacts_MailingListMember_InsertOperationCompleted, userState)
    End Sub
    
    Private Sub OnContacts_MailingListMember_InsertOperationCompleted(ByVal arg As Object)
        If (Not (Me.Contacts_MailingListMember_InsertCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Handlers should test Error first; a failed insert leaves Results unusable.
            RaiseEvent Contacts_MailingListMember_InsertCompleted(Me, New Contacts_MailingListMember_InsertCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Same request shape as the insert, differing only in the operation name and SOAP action, so
    ''' take care not to swap those strings between the two.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Contacts_MailingLis"& _ 
        "tMember_Update", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Contacts_MailingListMember_Update(ByRef token As AuthenticationToken, ByVal m As MailingListMember) As Boolean
        ' The member in m is sent whole; the request includes all of its serialized fields, not
        ' just the ones that changed.
        Dim results() As Object = Me.Invoke("Contacts_MailingListMember_Update", New Object() {token, m})
        token = CType(results(1),AuthenticationToken)
        ' As with insert, only the returned token flows back to the caller; the member object is
        ' left unchanged.
        Return CType(results(0),Boolean)
    End Function
    
    Public Function BeginContacts_MailingListMember_Update(ByVal token As AuthenticationToken, ByVal m As MailingListMember, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Starts the update without blocking; the Boolean and the new token are available only
        ' from EndContacts_MailingListMember_Update.
        Return Me.BeginInvoke("Contacts_MailingListMember_Update", New Object() {token, m}, callback, asyncState)
    End Function
    
    Public Function EndContacts_MailingListMember_Update(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        ' A Nothing reply casts to False, the same value as a refused update.
        Return CType(results(0),Boolean)
    End Function
    
    Public Overloads Sub Contacts_MailingListMember_UpdateAsync(ByVal token As AuthenticationToken, ByVal m As MailingListMember)
        ' Forwards with a Nothing user state to the overload that starts the request.
        Me.Contacts_MailingListMember_UpdateAsync(token, m, Nothing)
    End Sub
    
    Public Overloads Sub Contacts_MailingListMember_UpdateAsync(ByVal token As AuthenticationToken, ByVal m As MailingListMember, ByVal userState As Object)
        If (Me.Contacts_MailingListMember_UpdateOperationCompleted Is Nothing) Then
            Me.Contacts_MailingListMember_UpdateOperationCompleted = AddressOf Me.OnContacts_MailingListMember_UpdateOperationCompleted
        End If
        ' Completion runs on the context that started the call, so a handler can update UI state
        ' directly when the call starts on a UI thread.
        Me.InvokeAsync("Contacts_MailingListMember_Update", New Object() {token, m}, Me.Contacts_MailingListMember_UpdateOperationCompleted, userState)
    End Sub
    
    Private Sub OnContacts_MailingListMember_UpdateOperationCompleted(ByVal arg As Object)
        If (Not (Me.Contacts_MailingListMember_UpdateCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Raised only when at least one handler is attached; otherwise the update's outcome is
            ' discarded.
            RaiseEvent Contacts_MailingListMember_UpdateCompleted(Me, New Contacts_MailingListMember_UpdateCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
End Class
