' Client-side proxy operations that call a remote SOAP service to clone a component setting and to
' find, insert, update, reorder and delete component setting list items. Each remote operation
' comes in three forms that share one set of wire metadata: a blocking call, a Begin/End pair, and
' an event-based Async call whose completion handler raises a Completed event. Every call sends an
' AuthenticationToken with its arguments, and the response carries a token back, which the
' blocking and End methods write into the caller's ByRef variable. The Begin, End and Async forms
' reuse the SOAP settings of the blocking method whose name they pass, so those operation-name
' strings and the blocking signatures must stay in step.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization


Partial Public Class WebServices3
    Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
    
    ''' <summary>
    ''' Document-literal, wrapped style means the request body is one element named after the
    ''' operation, with each parameter as a child element in declaration order; Invoke, BeginInvoke
    ''' and InvokeAsync all find this attribute by the method name string they are given.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Content_Compo"& _ 
        "nentSetting_Clone", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Content_ComponentSetting_Clone(ByRef token As AuthenticationToken, ByVal instance As ComponentSetting) As ComponentSetting
        ' The argument array is matched by position to this method's parameters, so its order must
        ' be token then instance; reordering it would serialize values under the wrong element
        ' names.
        Dim results() As Object = Me.Invoke("Content_ComponentSetting_Clone", New Object() {token, instance})
        ' Because token is ByRef, the response carries it back as an out value placed after the
        ' return value, e.g. results = {clonedSetting, refreshedToken}; this assignment replaces
        ' the caller's token variable.
        token = CType(results(1),AuthenticationToken)
        ' The cast fails at run time if the deserialized object is not a ComponentSetting; a
        ' missing return element leaves Nothing, which passes through the cast unchanged.
        Return CType(results(0),ComponentSetting)
    End Function
    
    ''' <summary>
    ''' Token is ByVal here because BeginInvoke cannot write back to the caller; the refreshed token
    ''' only becomes visible through the matching End method.
    ''' </summary>
    Public Function BeginContent_ComponentSetting_Clone(ByVal token As AuthenticationToken, ByVal instance As ComponentSetting, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' The string must name the blocking method above exactly, since BeginInvoke takes the SOAP
        ' action and namespaces from that method's attribute.
        Return Me.BeginInvoke("Content_ComponentSetting_Clone", New Object() {token, instance}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Must be given the IAsyncResult returned by the matching Begin call; EndInvoke blocks until
    ''' the response arrives and rethrows any SOAP fault or transport error.
    ''' </summary>
    Public Function EndContent_ComponentSetting_Clone(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As ComponentSetting
        ' EndInvoke returns the same shaped array as Invoke, return value at index 0 and the
        ' returned token at index 1.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),ComponentSetting)
    End Function
    
    ''' <summary>
    ''' Passing Nothing as userState means concurrent calls of this operation cannot be told apart
    ''' in the Completed event.
    ''' </summary>
    Public Overloads Sub Content_ComponentSetting_CloneAsync(ByVal token As AuthenticationToken, ByVal instance As ComponentSetting)
        Me.Content_ComponentSetting_CloneAsync(token, instance, Nothing)
    End Sub
    
    ''' <summary>
    ''' userState is handed back unchanged in the Completed event arguments, which lets one handler
    ''' match several outstanding calls.
    ''' </summary>
    Public Overloads Sub Content_ComponentSetting_CloneAsync(ByVal token As AuthenticationToken, ByVal instance As ComponentSetting, ByVal userState As Object)
        ' The callback delegate is created once and cached in a field so every Async call for this
        ' operation reuses the same instance.
        If (Me.Content_ComponentSetting_CloneOperationCompleted Is Nothing) Then
            Me.Content_ComponentSetting_CloneOperationCompleted = AddressOf Me.OnContent_ComponentSetting_CloneOperationCompleted
        End If
        ' InvokeAsync returns immediately; the completion callback is later run through the
        ' synchronization context captured at this call, so a UI caller sees the event on its own
        ' thread.
        Me.InvokeAsync("Content_ComponentSetting_Clone", New Object() {token, instance}, Me.Content_ComponentSetting_CloneOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Receives an InvokeCompletedEventArgs from InvokeAsync carrying the raw results array, any
    ''' error, the cancel flag and the caller's userState.
    ''' </summary>
    Private Sub OnContent_ComponentSetting_CloneOperationCompleted(ByVal arg As Object)
        ' Content_ComponentSetting_CloneCompletedEvent is the backing delegate field VB creates
        ' for the event; with no subscriber the result, including any error, is dropped without
        ' notice.
        If (Not (Me.Content_ComponentSetting_CloneCompletedEvent) Is Nothing) Then
            ' The cast is needed because the callback delegate type passes its argument as Object.
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The raw results array is passed on whole, so index 1 still holds the returned token;
            ' the caller's own token variable is not updated by the Async path.
            RaiseEvent Content_ComponentSetting_CloneCompleted(Me, New Content_ComponentSetting_CloneCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Same document-literal wrapped binding; the request element is named after this operation and
    ''' holds token and bvin.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Content_Compo"& _ 
        "nentSettingListItem_FindByBvin", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Content_ComponentSettingListItem_FindByBvin(ByRef token As AuthenticationToken, ByVal bvin As String) As ComponentSettingListItem
        ' A lookup by bvin sends only the token and that identifier string, in that order.
        Dim results() As Object = Me.Invoke("Content_ComponentSettingListItem_FindByBvin", New Object() {token, bvin})
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),ComponentSettingListItem)
    End Function
    
    ''' <summary>
    ''' BeginInvoke pulls the action and parameter names from the blocking FindByBvin method, so
    ''' renaming that method breaks this call too.
    ''' </summary>
    Public Function BeginContent_ComponentSettingListItem_FindByBvin(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Content_ComponentSettingListItem_FindByBvin", New Object() {token, bvin}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' As with every End method here, the token out value at index 1 is copied into the ByRef
    ''' argument before the item at index 0 is returned.
    ''' </summary>
    Public Function EndContent_ComponentSettingListItem_FindByBvin(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As ComponentSettingListItem
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),ComponentSettingListItem)
    End Function
    
    ''' <summary>
    ''' Convenience overload forwarding with a Nothing userState.
    ''' </summary>
    Public Overloads Sub Content_ComponentSettingListItem_FindByBvinAsync(ByVal token As AuthenticationToken, ByVal bvin As String)
        Me.Content_ComponentSettingListItem_FindByBvinAsync(token, bvin, Nothing)
    End Sub
    
    ''' <summary>
    ''' Shares the lazy delegate caching used by every Async operation in this class.
    ''' </summary>
    Public Overloads Sub Content_ComponentSettingListItem_FindByBvinAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal userState As Object)
        If (Me.Content_ComponentSettingListItem_FindByBvinOperationCompleted Is Nothing) Then
            Me.Content_ComponentSettingListItem_FindByBvinOperationCompleted = AddressOf Me.OnContent_ComponentSettingListItem_FindByBvinOperationCompleted
        End If
        ' The completion callback raises FindByBvinCompleted only if a handler is attached at the
        ' moment the call finishes.
        Me.InvokeAsync("Content_ComponentSettingListItem_FindByBvin", New Object() {token, bvin}, Me.Content_ComponentSettingListItem_FindByBvinOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Wraps the raw results in the operation-specific event args type before raising the event.
    ''' </summary>
    Private Sub OnContent_ComponentSettingListItem_FindByBvinOperationCompleted(ByVal arg As Object)
        If (Not (Me.Content_ComponentSettingListItem_FindByBvinCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Content_ComponentSettingListItem_FindByBvinCompleted(Me, New Content_ComponentSettingListItem_FindByBvinCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Insert sends a whole ComponentSettingListItem as the c element and gets a Boolean back.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Content_Compo"& _ 
        "nentSettingListItem_Insert", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Content_ComponentSettingListItem_Insert(ByRef token As AuthenticationToken, ByVal c As ComponentSettingListItem) As Boolean
        ' The argument order token then c must match this method's parameter list for wrapped
        ' serialization.
        Dim results() As Object = Me.Invoke("Content_ComponentSettingListItem_Insert", New Object() {token, c})
        token = CType(results(1),AuthenticationToken)
        ' CType to Boolean unboxes results(0); a Nothing there would become False rather than
        ' throw, so False alone does not tell an empty reply from a refusal.
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' The refreshed token from an asynchronous insert is only obtainable through
    ''' EndContent_ComponentSettingListItem_Insert.
    ''' </summary>
    Public Function BeginContent_ComponentSettingListItem_Insert(ByVal token As AuthenticationToken, ByVal c As ComponentSettingListItem, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Content_ComponentSettingListItem_Insert", New Object() {token, c}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Blocks until the insert response arrives; a SOAP fault surfaces here as an exception instead
    ''' of a False result.
    ''' </summary>
    Public Function EndContent_ComponentSettingListItem_Insert(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Forwards to the userState overload with Nothing.
    ''' </summary>
    Public Overloads Sub Content_ComponentSettingListItem_InsertAsync(ByVal token As AuthenticationToken, ByVal c As ComponentSettingListItem)
        Me.Content_ComponentSettingListItem_InsertAsync(token, c, Nothing)
    End Sub
    
    ''' <summary>
    ''' Reuses the cached completion delegate or creates it on the first Async insert.
    ''' </summary>
    Public Overloads Sub Content_ComponentSettingListItem_InsertAsync(ByVal token As AuthenticationToken, ByVal c As ComponentSettingListItem, ByVal userState As Object)
        If (Me.Content_ComponentSettingListItem_InsertOperationCompleted Is Nothing) Then
            Me.Content_ComponentSettingListItem_InsertOperationCompleted = AddressOf Me.OnContent_ComponentSettingListItem_InsertOperationCompleted
        End If
        ' The item object is serialized when the request is sent, so later changes to it on the
        ' caller's side do not affect a request already under way.
        Me.InvokeAsync("Content_ComponentSettingListItem_Insert", New Object() {token, c}, Me.Content_ComponentSettingListItem_InsertOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Raises InsertCompleted only when a subscriber exists.
    ''' </summary>
    Private Sub OnContent_ComponentSettingListItem_InsertOperationCompleted(ByVal arg As Object)
        If (Not (Me.Content_ComponentSettingListItem_InsertCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Content_ComponentSettingListItem_InsertCompleted(Me, New Content_ComponentSettingListItem_InsertCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Update uses the same request shape as Insert, a token plus one list item, with a Boolean
    ''' reply.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Content_Compo"& _ 
        "nentSettingListItem_Update", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Content_ComponentSettingListItem_Update(ByRef token As AuthenticationToken, ByVal c As ComponentSettingListItem) As Boolean
        ' Only the operation name differs from Insert; the server decides from that name whether
        ' to create or modify the item.
        Dim results() As Object = Me.Invoke("Content_ComponentSettingListItem_Update", New Object() {token, c})
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Like the other Begin methods, the token goes out by value and comes back only through the
    ''' End call.
    ''' </summary>
    Public Function BeginContent_ComponentSettingListItem_Update(ByVal token As AuthenticationToken, ByVal c As ComponentSettingListItem, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Content_ComponentSettingListItem_Update", New Object() {token, c}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Reads the Boolean update outcome from index 0 after copying the returned token into the
    ''' caller's variable.
    ''' </summary>
    Public Function EndContent_ComponentSettingListItem_Update(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Convenience overload with no userState.
    ''' </summary>
    Public Overloads Sub Content_ComponentSettingListItem_UpdateAsync(ByVal token As AuthenticationToken, ByVal c As ComponentSettingListItem)
        Me.Content_ComponentSettingListItem_UpdateAsync(token, c, Nothing)
    End Sub
    
    ''' <summary>
    ''' Lazily caches the update completion delegate before starting the call.
    ''' </summary>
    Public Overloads Sub Content_ComponentSettingListItem_UpdateAsync(ByVal token As AuthenticationToken, ByVal c As ComponentSettingListItem, ByVal userState As Object)
        If (Me.Content_ComponentSettingListItem_UpdateOperationCompleted Is Nothing) Then
            Me.Content_ComponentSettingListItem_UpdateOperationCompleted = AddressOf Me.OnContent_ComponentSettingListItem_UpdateOperationCompleted
        End If
        Me.InvokeAsync("Content_ComponentSettingListItem_Update", New Object() {token, c}, Me.Content_ComponentSettingListItem_UpdateOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Converts the generic completion arguments into UpdateCompleted event arguments when a
    ''' handler is attached.
    ''' </summary>
    Private Sub OnContent_ComponentSettingListItem_UpdateOperationCompleted(ByVal arg As Object)
        If (Not (Me.Content_ComponentSettingListItem_UpdateCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Content_ComponentSettingListItem_UpdateCompleted(Me, New Content_ComponentSettingListItem_UpdateCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' FindByListName sends three parameters, token, listName and componentID, and returns an array
    ''' of list items.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Content_Compo"& _ 
        "nentSettingListItem_FindByListName", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Content_ComponentSettingListItem_FindByListName(ByRef token As AuthenticationToken, ByVal listName As String, ByVal componentID As String) As ComponentSettingListItem()
        ' The array order fixes the wire order; swapping listName and componentID here would send
        ' each value under the other's element name.
        Dim results() As Object = Me.Invoke("Content_ComponentSettingListItem_FindByListName", New Object() {token, listName, componentID})
        token = CType(results(1),AuthenticationToken)
        ' The result is a single-dimension array; a reply with no items can arrive as an empty
        ' array or as Nothing depending on what the service sends, so callers should test for
        ' both.
        Return CType(results(0),ComponentSettingListItem())
    End Function
    
    ''' <summary>
    ''' Passes the same three arguments as the blocking call, followed by the callback and caller
    ''' state that BeginInvoke needs.
    ''' </summary>
    Public Function BeginContent_ComponentSettingListItem_FindByListName(ByVal token As AuthenticationToken, ByVal listName As String, ByVal componentID As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Content_ComponentSettingListItem_FindByListName", New Object() {token, listName, componentID}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Returns the same array type as the blocking call and updates the ByRef token from index 1.
    ''' </summary>
    Public Function EndContent_ComponentSettingListItem_FindByListName(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As ComponentSettingListItem()
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),ComponentSettingListItem())
    End Function
    
    ''' <summary>
    ''' Forwards with a Nothing userState to the four-argument overload.
    ''' </summary>
    Public Overloads Sub Content_ComponentSettingListItem_FindByListNameAsync(ByVal token As AuthenticationToken, ByVal listName As String, ByVal componentID As String)
        Me.Content_ComponentSettingListItem_FindByListNameAsync(token, listName, componentID, Nothing)
    End Sub
    
    ''' <summary>
    ''' Caches the FindByListName completion delegate on first use, then starts the non-blocking
    ''' request.
    ''' </summary>
    Public Overloads Sub Content_ComponentSettingListItem_FindByListNameAsync(ByVal token As AuthenticationToken, ByVal listName As String, ByVal componentID As String, ByVal userState As Object)
        If (Me.Content_ComponentSettingListItem_FindByListNameOperationCompleted Is Nothing) Then
            Me.Content_ComponentSettingListItem_FindByListNameOperationCompleted = AddressOf Me.OnContent_ComponentSettingListItem_FindByListNameOperationCompleted
        End If
        Me.InvokeAsync("Content_ComponentSettingListItem_FindByListName", New Object() {token, listName, componentID}, Me.Content_ComponentSettingListItem_FindByListNameOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Raises FindByListNameCompleted with the raw results, error, cancel flag and userState.
    ''' </summary>
    Private Sub OnContent_ComponentSettingListItem_FindByListNameOperationCompleted(ByVal arg As Object)
        If (Not (Me.Content_ComponentSettingListItem_FindByListNameCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Content_ComponentSettingListItem_FindByListNameCompleted(Me, New Content_ComponentSettingListItem_FindByListNameCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' The return is a jagged array; NestingLevel 1 applies the item name to the inner level, so
    ''' each inner array is serialized as an ArrayOfComponentSettingListItem element, e.g. two
    ''' groups of two and one items become two such elements holding two and one entries.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Content_Compo"& _ 
        "nentSettingListItem_FindByComponentId", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Content_ComponentSettingListItem_FindByComponentId(ByRef token As AuthenticationToken, ByVal ComponentId As String) As <System.Xml.Serialization.XmlArrayItemAttribute(NestingLevel:=1),  _
            System.Xml.Serialization.XmlArrayItemAttribute("ArrayOfComponentSettingListItem")> ComponentSettingListItem()()
        ' Sends only the token and ComponentId; the nested-array shape of the reply is handled
        ' entirely by the return attributes above.
        Dim results() As Object = Me.Invoke("Content_ComponentSettingListItem_FindByComponentId", New Object() {token, ComponentId})
        token = CType(results(1),AuthenticationToken)
        ' Casts to a two-level array; indexing result(i)(j) reaches item j of group i, and any
        ' inner array may be Nothing if the service omits it.
        Return CType(results(0),ComponentSettingListItem()())
    End Function
    
    ''' <summary>
    ''' The BeginInvoke path reads the nested-array serialization settings from the blocking
    ''' method's return attributes, not from this signature.
    ''' </summary>
    Public Function BeginContent_ComponentSettingListItem_FindByComponentId(ByVal token As AuthenticationToken, ByVal ComponentId As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Content_ComponentSettingListItem_FindByComponentId", New Object() {token, ComponentId}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' The End method's return type carries no XML attributes of its own, yet deserializes the same
    ''' way because EndInvoke uses the blocking method's metadata.
    ''' </summary>
    Public Function EndContent_ComponentSettingListItem_FindByComponentId(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As ComponentSettingListItem()()
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),ComponentSettingListItem()())
    End Function
    
    ''' <summary>
    ''' Overload without userState.
    ''' </summary>
    Public Overloads Sub Content_ComponentSettingListItem_FindByComponentIdAsync(ByVal token As AuthenticationToken, ByVal ComponentId As String)
        Me.Content_ComponentSettingListItem_FindByComponentIdAsync(token, ComponentId, Nothing)
    End Sub
    
    ''' <summary>
    ''' Same lazy delegate caching as the other Async methods, here for FindByComponentId.
    ''' </summary>
    Public Overloads Sub Content_ComponentSettingListItem_FindByComponentIdAsync(ByVal token As AuthenticationToken, ByVal ComponentId As String, ByVal userState As Object)
        If (Me.Content_ComponentSettingListItem_FindByComponentIdOperationCompleted Is Nothing) Then
            Me.Content_ComponentSettingListItem_FindByComponentIdOperationCompleted = AddressOf Me.OnContent_ComponentSettingListItem_FindByComponentIdOperationCompleted
        End If
        Me.InvokeAsync("Content_ComponentSettingListItem_FindByComponentId", New Object() {token, ComponentId}, Me.Content_ComponentSettingListItem_FindByComponentIdOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Passes the nested-array results on unchanged inside the Completed event arguments.
    ''' </summary>
    Private Sub OnContent_ComponentSettingListItem_FindByComponentIdOperationCompleted(ByVal arg As Object)
        If (Not (Me.Content_ComponentSettingListItem_FindByComponentIdCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Content_ComponentSettingListItem_FindByComponentIdCompleted(Me, New Content_ComponentSettingListItem_FindByComponentIdCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' UpdateSortOrder sends a bvin and an Integer sort position instead of a whole item.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Content_Compo"& _ 
        "nentSettingListItem_UpdateSortOrder", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Content_ComponentSettingListItem_UpdateSortOrder(ByRef token As AuthenticationToken, ByVal bvin As String, ByVal sortOrder As Integer) As Boolean
        ' sortOrder is boxed into the Object array and serialized as an integer element; its
        ' allowed range is whatever the service accepts, no check is made here.
        Dim results() As Object = Me.Invoke("Content_ComponentSettingListItem_UpdateSortOrder", New Object() {token, bvin, sortOrder})
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Sends the same token, bvin and sortOrder triple as the blocking call without waiting for the
    ''' reply.
    ''' </summary>
    Public Function BeginContent_ComponentSettingListItem_UpdateSortOrder(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal sortOrder As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Content_ComponentSettingListItem_UpdateSortOrder", New Object() {token, bvin, sortOrder}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Returns the service's Boolean reply and copies the returned token, exactly as the blocking
    ''' call does.
    ''' </summary>
    Public Function EndContent_ComponentSettingListItem_UpdateSortOrder(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Forwards with a Nothing userState.
    ''' </summary>
    Public Overloads Sub Content_ComponentSettingListItem_UpdateSortOrderAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal sortOrder As Integer)
        Me.Content_ComponentSettingListItem_UpdateSortOrderAsync(token, bvin, sortOrder, Nothing)
    End Sub
    
    ''' <summary>
    ''' Creates the sort-order completion delegate once, then starts the request.
    ''' </summary>
    Public Overloads Sub Content_ComponentSettingListItem_UpdateSortOrderAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal sortOrder As Integer, ByVal userState As Object)
        If (Me.Content_ComponentSettingListItem_UpdateSortOrderOperationCompleted Is Nothing) Then
            Me.Content_ComponentSettingListItem_UpdateSortOrderOperationCompleted = AddressOf Me.OnContent_ComponentSettingListItem_UpdateSortOrderOperationCompleted
        End If
        Me.InvokeAsync("Content_ComponentSettingListItem_UpdateSortOrder", New Object() {token, bvin, sortOrder}, Me.Content_ComponentSettingListItem_UpdateSortOrderOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Raises UpdateSortOrderCompleted only for attached handlers; unhandled results are discarded.
    ''' </summary>
    Private Sub OnContent_ComponentSettingListItem_UpdateSortOrderOperationCompleted(ByVal arg As Object)
        If (Not (Me.Content_ComponentSettingListItem_UpdateSortOrderCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Content_ComponentSettingListItem_UpdateSortOrderCompleted(Me, New Content_ComponentSettingListItem_UpdateSortOrderCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Delete identifies the item by bvin alone and returns a Boolean.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Content_Compo"& _ 
        "nentSettingListItem_Delete", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Content_ComponentSettingListItem_Delete(ByRef token As AuthenticationToken, ByVal bvin As String) As Boolean
        ' Only the token and identifier travel in the request; no item data is sent for a delete.
        Dim results() As Object = Me.Invoke("Content_ComponentSettingListItem_Delete", New Object() {token, bvin})
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' The returned token of an asynchronous delete is available only after
    ''' EndContent_ComponentSettingListItem_Delete.
    ''' </summary>
    Public Function BeginContent_ComponentSettingListItem_Delete(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Content_ComponentSettingListItem_Delete", New Object() {token, bvin}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Rethrows any fault from the delete call; otherwise returns the Boolean at index 0 after
    ''' updating the token.
    ''' </summary>
    Public Function EndContent_ComponentSettingListItem_Delete(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Convenience overload passing Nothing as userState.
    ''' </summary>
    Public Overloads Sub Content_ComponentSettingListItem_DeleteAsync(ByVal token As AuthenticationToken, ByVal bvin As String)
        Me.Content_ComponentSettingListItem_DeleteAsync(token, bvin, Nothing)
    End Sub
    
    ''' <summary>
    ''' Reuses or creates the cached delete completion delegate before calling InvokeAsync.
    ''' </summary>
    Public Overloads Sub Content_ComponentSettingListItem_DeleteAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal userState As Object)
        If (Me.Content_ComponentSettingListItem_DeleteOperationCompleted Is Nothing) Then
            Me.Content_ComponentSettingListItem_DeleteOperationCompleted = AddressOf Me.OnContent_ComponentSettingListItem_DeleteOperationCompleted
        End If
        Me.InvokeAsync("Content_ComponentSettingListItem_Delete", New Object() {token, bvin}, Me.Content_ComponentSettingListItem_DeleteOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Raises DeleteCompleted with the generic completion data when a subscriber exists, mirroring
    ''' every other completion handler in this class.
    ''' </summary>
    Private Sub OnContent_ComponentSettingListItem_DeleteOperationCompleted(ByVal arg As Object)
        If (Not (Me.Content_ComponentSettingListItem_DeleteCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Content_ComponentSettingListItem_DeleteCompleted(Me, New Content_ComponentSettingListItem_DeleteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
End Class
