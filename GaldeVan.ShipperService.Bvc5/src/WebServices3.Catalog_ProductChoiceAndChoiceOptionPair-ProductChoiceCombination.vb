' Client-side SOAP calls for product choices, choice/option pairs and choice combinations, each
' offered in three forms: a blocking call through Invoke, a Begin/End pair on the IAsyncResult
' pattern, and event-based Async overloads that report through a Completed event. Every call sends
' an AuthenticationToken with its other arguments, and the server's reply carries a token back.
' The blocking and End forms write that returned token into the caller's ByRef variable. A Begin
' call must be finished by passing its IAsyncResult to the matching End method. The Async
' overloads share one cached completion callback per operation, kept in a field of the class.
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
    
    '''<remarks/>
    Public Function EndCatalog_ProductChoice_Clone(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As ProductChoiceInputBase
        ' EndInvoke waits for the call started by the Begin method if it has not finished, and
        ' rethrows any SOAP fault or transport error. Its array holds the return value first, then
        ' the ByRef values in parameter order.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        ' The token is replaced by the server's copy, so callers should pass this returned token
        ' on their next call rather than the one they sent.
        token = CType(results(1),AuthenticationToken)
        ' The CType casts do not check the type first, so a reply of another shape ends in an
        ' InvalidCastException here rather than a Nothing result.
        Return CType(results(0),ProductChoiceInputBase)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Catalog_ProductChoice_CloneAsync(ByVal token As AuthenticationToken, ByVal instance As ProductChoice)
        ' With userState left as Nothing, the event args of concurrent calls carry no way to tell
        ' them apart, so use the three-argument overload when several calls may be in flight.
        Me.Catalog_ProductChoice_CloneAsync(token, instance, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Catalog_ProductChoice_CloneAsync(ByVal token As AuthenticationToken, ByVal instance As ProductChoice, ByVal userState As Object)
        ' The callback delegate is built on the first Async call only and cached in the field.
        ' Every later call for this operation reuses the same delegate.
        If (Me.Catalog_ProductChoice_CloneOperationCompleted Is Nothing) Then
            Me.Catalog_ProductChoice_CloneOperationCompleted = AddressOf Me.OnCatalog_ProductChoice_CloneOperationCompleted
        End If
        ' InvokeAsync returns at once. The token is sent ByVal here, so the updated token comes
        ' back only inside the completed event's Results and is not written into the caller's
        ' variable.
        Me.InvokeAsync("Catalog_ProductChoice_Clone", New Object() {token, instance}, Me.Catalog_ProductChoice_CloneOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Runs when InvokeAsync finishes. The arg it receives is the InvokeCompletedEventArgs that
    ''' carries results, error, cancel flag and user state.
    ''' </summary>
    Private Sub OnCatalog_ProductChoice_CloneOperationCompleted(ByVal arg As Object)
        ' The Event suffix names the hidden field Visual Basic keeps for the event. It is Nothing
        ' while no handler is attached, and the args object is only built when it is not.
        If (Not (Me.Catalog_ProductChoice_CloneCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Error and Cancelled are passed on unchanged, so a handler can tell a failed or
            ' cancelled call from one whose Results hold the Boolean and token.
            RaiseEvent Catalog_ProductChoice_CloneCompleted(Me, New Catalog_ProductChoice_CloneCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_ProductChoice_Com"& _ 
        "mit", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_ProductChoice_Commit(ByRef token As AuthenticationToken, ByVal instance As ProductChoice) As Boolean
        ' Invoke finds this method by the name given in the string to read its SOAP attribute.
        ' Renaming the method without changing the string, or the reverse, breaks the call. It
        ' blocks until the reply arrives.
        Dim results() As Object = Me.Invoke("Catalog_ProductChoice_Commit", New Object() {token, instance})
        ' For a Function, the reply array is ordered with the return value first and the ByRef
        ' token second. Index 1 is therefore the token and index 0 the Boolean.
        token = CType(results(1),AuthenticationToken)
        ' The Boolean comes straight from the reply. This method adds no meaning to True or False
        ' beyond what the server sends.
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginCatalog_ProductChoice_Commit(ByVal token As AuthenticationToken, ByVal instance As ProductChoice, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' BeginInvoke starts the request and returns without waiting. The callback, if given, runs
        ' when the reply is in, and the caller must still call EndCatalog_ProductChoice_Commit
        ' with the returned IAsyncResult to get the Boolean and token.
        Return Me.BeginInvoke("Catalog_ProductChoice_Commit", New Object() {token, instance}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndCatalog_ProductChoice_Commit(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' The asyncResult must be the one returned by BeginCatalog_ProductChoice_Commit on this
        ' same client object.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Catalog_ProductChoice_CommitAsync(ByVal token As AuthenticationToken, ByVal instance As ProductChoice)
        ' Forwards with a Nothing userState.
        Me.Catalog_ProductChoice_CommitAsync(token, instance, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Catalog_ProductChoice_CommitAsync(ByVal token As AuthenticationToken, ByVal instance As ProductChoice, ByVal userState As Object)
        ' The commit callback field is filled on the first call and kept afterwards, just as for
        ' the clone operation.
        If (Me.Catalog_ProductChoice_CommitOperationCompleted Is Nothing) Then
            Me.Catalog_ProductChoice_CommitOperationCompleted = AddressOf Me.OnCatalog_ProductChoice_CommitOperationCompleted
        End If
        ' The argument array must list token then instance, matching the order of the parameters
        ' on Catalog_ProductChoice_Commit, whose metadata InvokeAsync uses to build the message.
        Me.InvokeAsync("Catalog_ProductChoice_Commit", New Object() {token, instance}, Me.Catalog_ProductChoice_CommitOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Converts the raw InvokeAsync completion into the typed CommitCompleted event.
    ''' </summary>
    Private Sub OnCatalog_ProductChoice_CommitOperationCompleted(ByVal arg As Object)
        If (Not (Me.Catalog_ProductChoice_CommitCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Handlers get the reply array unread, with the Boolean at index 0 and the token at
            ' index 1.
            RaiseEvent Catalog_ProductChoice_CommitCompleted(Me, New Catalog_ProductChoice_CommitCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_ProductChoiceAndC"& _ 
        "hoiceOptionPair_FindByCombinationBvin", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_ProductChoiceAndChoiceOptionPair_FindByCombinationBvin(ByRef token As AuthenticationToken, ByVal bvin As String) As ProductChoiceAndChoiceOptionPair()
        ' Looks up pairs by the bvin string, which is sent as given. Its results come back as an
        ' array of ProductChoiceAndChoiceOptionPair, and the cast at the end expects exactly that
        ' array type.
        Dim results() As Object = Me.Invoke("Catalog_ProductChoiceAndChoiceOptionPair_FindByCombinationBvin", New Object() {token, bvin})
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),ProductChoiceAndChoiceOptionPair())
    End Function
    
    '''<remarks/>
    Public Function BeginCatalog_ProductChoiceAndChoiceOptionPair_FindByCombinationBvin(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' As with the blocking call, the argument order is token then bvin.
        Return Me.BeginInvoke("Catalog_ProductChoiceAndChoiceOptionPair_FindByCombinationBvin", New Object() {token, bvin}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndCatalog_ProductChoiceAndChoiceOptionPair_FindByCombinationBvin(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As ProductChoiceAndChoiceOptionPair()
        ' Same layout as the blocking call: the array at index 0 and the token at index 1.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),ProductChoiceAndChoiceOptionPair())
    End Function
    
    '''<remarks/>
    Public Overloads Sub Catalog_ProductChoiceAndChoiceOptionPair_FindByCombinationBvinAsync(ByVal token As AuthenticationToken, ByVal bvin As String)
        ' Nothing becomes the userState passed on to the completed event.
        Me.Catalog_ProductChoiceAndChoiceOptionPair_FindByCombinationBvinAsync(token, bvin, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Catalog_ProductChoiceAndChoiceOptionPair_FindByCombinationBvinAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal userState As Object)
        ' Caches the callback for the FindByCombinationBvin operation on first use.
        If (Me.Catalog_ProductChoiceAndChoiceOptionPair_FindByCombinationBvinOperationCompleted Is Nothing) Then
            Me.Catalog_ProductChoiceAndChoiceOptionPair_FindByCombinationBvinOperationCompleted = AddressOf Me.OnCatalog_ProductChoiceAndChoiceOptionPair_FindByCombinationBvinOperationCompleted
        End If
        Me.InvokeAsync("Catalog_ProductChoiceAndChoiceOptionPair_FindByCombinationBvin", New Object() {token, bvin}, Me.Catalog_ProductChoiceAndChoiceOptionPair_FindByCombinationBvinOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' The matching FindByCombinationBvinCompleted event is raised only when a handler is attached.
    ''' </summary>
    Private Sub OnCatalog_ProductChoiceAndChoiceOptionPair_FindByCombinationBvinOperationCompleted(ByVal arg As Object)
        If (Not (Me.Catalog_ProductChoiceAndChoiceOptionPair_FindByCombinationBvinCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The pair array stays inside invokeArgs.Results, at index 0.
            RaiseEvent Catalog_ProductChoiceAndChoiceOptionPair_FindByCombinationBvinCompleted(Me, New Catalog_ProductChoiceAndChoiceOptionPair_FindByCombinationBvinCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_ProductChoiceAndC"& _ 
        "hoiceOptionPair_Clone", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Sub Catalog_ProductChoiceAndChoiceOptionPair_Clone(ByRef token As AuthenticationToken, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByRef ProductChoiceAndChoiceOption As ProductChoiceAndChoiceOptionPair)
        ' IsNullable makes a Nothing pair go out as a nil element instead of being left out of the
        ' request. This is a Sub with two ByRef parameters, so its reply array has no return value
        ' at the front.
        Dim results() As Object = Me.Invoke("Catalog_ProductChoiceAndChoiceOptionPair_Clone", New Object() {token, ProductChoiceAndChoiceOption})
        ' Unlike the Functions, index 0 here is the token and index 1 the pair. For example, a
        ' Function reply is {result, token}, while this reply is {token, pair}.
        token = CType(results(0),AuthenticationToken)
        ' The caller's pair variable is overwritten by the object the server sent back. The object
        ' passed in is not changed in place.
        ProductChoiceAndChoiceOption = CType(results(1),ProductChoiceAndChoiceOptionPair)
    End Sub
    
    '''<remarks/>
    Public Function BeginCatalog_ProductChoiceAndChoiceOptionPair_Clone(ByVal token As AuthenticationToken, ByVal ProductChoiceAndChoiceOption As ProductChoiceAndChoiceOptionPair, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' The pair passed in is sent ByVal. Only EndCatalog_ProductChoiceAndChoiceOptionPair_Clone
        ' hands back the server's pair.
        Return Me.BeginInvoke("Catalog_ProductChoiceAndChoiceOptionPair_Clone", New Object() {token, ProductChoiceAndChoiceOption}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Sub EndCatalog_ProductChoiceAndChoiceOptionPair_Clone(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken, ByRef ProductChoiceAndChoiceOption As ProductChoiceAndChoiceOptionPair)
        ' Both values come back through ByRef parameters, in the same order as the blocking Clone.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        ' Index 0 is the token, because this operation has no return value in front of its ByRef
        ' values.
        token = CType(results(0),AuthenticationToken)
        ProductChoiceAndChoiceOption = CType(results(1),ProductChoiceAndChoiceOptionPair)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Catalog_ProductChoiceAndChoiceOptionPair_CloneAsync(ByVal token As AuthenticationToken, ByVal ProductChoiceAndChoiceOption As ProductChoiceAndChoiceOptionPair)
        ' Calls the userState overload with Nothing.
        Me.Catalog_ProductChoiceAndChoiceOptionPair_CloneAsync(token, ProductChoiceAndChoiceOption, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Catalog_ProductChoiceAndChoiceOptionPair_CloneAsync(ByVal token As AuthenticationToken, ByVal ProductChoiceAndChoiceOption As ProductChoiceAndChoiceOptionPair, ByVal userState As Object)
        ' The clone callback for pairs is cached on its first use.
        If (Me.Catalog_ProductChoiceAndChoiceOptionPair_CloneOperationCompleted Is Nothing) Then
            Me.Catalog_ProductChoiceAndChoiceOptionPair_CloneOperationCompleted = AddressOf Me.OnCatalog_ProductChoiceAndChoiceOptionPair_CloneOperationCompleted
        End If
        ' The pair goes in the second slot, after the token, matching the parameter order of
        ' Catalog_ProductChoiceAndChoiceOptionPair_Clone.
        Me.InvokeAsync("Catalog_ProductChoiceAndChoiceOptionPair_Clone", New Object() {token, ProductChoiceAndChoiceOption}, Me.Catalog_ProductChoiceAndChoiceOptionPair_CloneOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Raises the pair CloneCompleted event from the raw completion.
    ''' </summary>
    Private Sub OnCatalog_ProductChoiceAndChoiceOptionPair_CloneOperationCompleted(ByVal arg As Object)
        If (Not (Me.Catalog_ProductChoiceAndChoiceOptionPair_CloneCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' In the Results handed to the handler, the token comes first and the pair second.
            RaiseEvent Catalog_ProductChoiceAndChoiceOptionPair_CloneCompleted(Me, New Catalog_ProductChoiceAndChoiceOptionPair_CloneCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_ProductChoiceCombi"& _ 
        "nation_ConvertDataTable", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_ProductChoiceCombination_ConvertDataTable(ByRef token As AuthenticationToken, ByVal table As System.Data.DataTable) As ProductChoiceCombination()
        ' The DataTable is sent as XML, and the server returns it as an array of
        ' ProductChoiceCombination. Nothing in this method reads the table's rows or columns.
        Dim results() As Object = Me.Invoke("Catalog_ProductChoiceCombination_ConvertDataTable", New Object() {token, table})
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),ProductChoiceCombination())
    End Function
    
    '''<remarks/>
    Public Function BeginCatalog_ProductChoiceCombination_ConvertDataTable(ByVal token As AuthenticationToken, ByVal table As System.Data.DataTable, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Starts the conversion without blocking. Finish it with
        ' EndCatalog_ProductChoiceCombination_ConvertDataTable.
        Return Me.BeginInvoke("Catalog_ProductChoiceCombination_ConvertDataTable", New Object() {token, table}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndCatalog_ProductChoiceCombination_ConvertDataTable(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As ProductChoiceCombination()
        ' Index 0 holds the combination array and index 1 the token.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),ProductChoiceCombination())
    End Function
    
    '''<remarks/>
    Public Overloads Sub Catalog_ProductChoiceCombination_ConvertDataTableAsync(ByVal token As AuthenticationToken, ByVal table As System.Data.DataTable)
        ' Uses Nothing for userState.
        Me.Catalog_ProductChoiceCombination_ConvertDataTableAsync(token, table, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Catalog_ProductChoiceCombination_ConvertDataTableAsync(ByVal token As AuthenticationToken, ByVal table As System.Data.DataTable, ByVal userState As Object)
        ' The ConvertDataTable callback is created once and reused for later calls.
        If (Me.Catalog_ProductChoiceCombination_ConvertDataTableOperationCompleted Is Nothing) Then
            Me.Catalog_ProductChoiceCombination_ConvertDataTableOperationCompleted = AddressOf Me.OnCatalog_ProductChoiceCombination_ConvertDataTableOperationCompleted
        End If
        ' The table goes in the second slot, matching the parameter order of the blocking method.
        Me.InvokeAsync("Catalog_ProductChoiceCombination_ConvertDataTable", New Object() {token, table}, Me.Catalog_ProductChoiceCombination_ConvertDataTableOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Turns the InvokeAsync completion into the typed ConvertDataTableCompleted event.
    ''' </summary>
    Private Sub OnCatalog_ProductChoiceCombination_ConvertDataTableOperationCompleted(ByVal arg As Object)
        If (Not (Me.Catalog_ProductChoiceCombination_ConvertDataTableCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The combination array and the token stay inside invokeArgs.Results for the handler
            ' to read.
            RaiseEvent Catalog_ProductChoiceCombination_ConvertDataTableCompleted(Me, New Catalog_ProductChoiceCombination_ConvertDataTableCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_ProductChoiceCombi"& _ 
        "nation_GetChoiceOptions", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_ProductChoiceCombination_GetChoiceOptions(ByRef token As AuthenticationToken, ByVal instance As ProductChoiceCombination) As ProductChoiceOption()
        ' Sends one combination and receives its options as a ProductChoiceOption array, along
        ' with the refreshed token.
        Dim results() As Object = Me.Invoke("Catalog_ProductChoiceCombination_GetChoiceOptions", New Object() {token, instance})
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),ProductChoiceOption())
    End Function
    
    '''<remarks/>
    Public Function BeginCatalog_ProductChoiceCombination_GetChoiceOptions(ByVal token As AuthenticationToken, ByVal instance As ProductChoiceCombination, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Starts GetChoiceOptions in the background. The IAsyncResult must later go to the
        ' matching End method.
        Return Me.BeginInvoke("Catalog_ProductChoiceCombination_GetChoiceOptions", New Object() {token, instance}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndCatalog_ProductChoiceCombination_GetChoiceOptions(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As ProductChoiceOption()
        ' Same layout as the blocking call: the options array first, the token second.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),ProductChoiceOption())
    End Function
    
    '''<remarks/>
    Public Overloads Sub Catalog_ProductChoiceCombination_GetChoiceOptionsAsync(ByVal token As AuthenticationToken, ByVal instance As ProductChoiceCombination)
        ' Calls the userState overload with Nothing.
        Me.Catalog_ProductChoiceCombination_GetChoiceOptionsAsync(token, instance, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Catalog_ProductChoiceCombination_GetChoiceOptionsAsync(ByVal token As AuthenticationToken, ByVal instance As ProductChoiceCombination, ByVal userState As Object)
        ' The callback for GetChoiceOptions is cached on first use.
        If (Me.Catalog_ProductChoiceCombination_GetChoiceOptionsOperationCompleted Is Nothing) Then
            Me.Catalog_ProductChoiceCombination_GetChoiceOptionsOperationCompleted = AddressOf Me.OnCatalog_ProductChoiceCombination_GetChoiceOptionsOperationCompleted
        End If
        ' The order token then instance must match the parameter order of the blocking method.
        Me.InvokeAsync("Catalog_ProductChoiceCombination_GetChoiceOptions", New Object() {token, instance}, Me.Catalog_ProductChoiceCombination_GetChoiceOptionsOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Raises GetChoiceOptionsCompleted only when a handler is attached.
    ''' </summary>
    Private Sub OnCatalog_ProductChoiceCombination_GetChoiceOptionsOperationCompleted(ByVal arg As Object)
        If (Not (Me.Catalog_ProductChoiceCombination_GetChoiceOptionsCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Results carries the options array at index 0 and the token at index 1.
            RaiseEvent Catalog_ProductChoiceCombination_GetChoiceOptionsCompleted(Me, New Catalog_ProductChoiceCombination_GetChoiceOptionsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_ProductChoiceCombi"& _ 
        "nation_Commit", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_ProductChoiceCombination_Commit(ByRef token As AuthenticationToken, ByVal instance As ProductChoiceCombination) As Boolean
        ' Saves the combination through the Commit operation. The Boolean reply is passed back as
        ' received.
        Dim results() As Object = Me.Invoke("Catalog_ProductChoiceCombination_Commit", New Object() {token, instance})
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginCatalog_ProductChoiceCombination_Commit(ByVal token As AuthenticationToken, ByVal instance As ProductChoiceCombination, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Begin half of the combination commit. It is paired with
        ' EndCatalog_ProductChoiceCombination_Commit.
        Return Me.BeginInvoke("Catalog_ProductChoiceCombination_Commit", New Object() {token, instance}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndCatalog_ProductChoiceCombination_Commit(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' The Boolean is at index 0 and the token at index 1.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Catalog_ProductChoiceCombination_CommitAsync(ByVal token As AuthenticationToken, ByVal instance As ProductChoiceCombination)
        ' Calls the userState overload with Nothing.
        Me.Catalog_ProductChoiceCombination_CommitAsync(token, instance, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Catalog_ProductChoiceCombination_CommitAsync(ByVal token As AuthenticationToken, ByVal instance As ProductChoiceCombination, ByVal userState As Object)
        ' The combination commit keeps its own cached callback, separate from the one used by the
        ' product choice commit.
        If (Me.Catalog_ProductChoiceCombination_CommitOperationCompleted Is Nothing) Then
            Me.Catalog_ProductChoiceCombination_CommitOperationCompleted = AddressOf Me.OnCatalog_ProductChoiceCombination_CommitOperationCompleted
        End If
        ' The operation name string selects which method's SOAP attribute shapes the request.
        Me.InvokeAsync("Catalog_ProductChoiceCombination_Commit", New Object() {token, instance}, Me.Catalog_ProductChoiceCombination_CommitOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Raises the combination CommitCompleted event from the raw completion.
    ''' </summary>
    Private Sub OnCatalog_ProductChoiceCombination_CommitOperationCompleted(ByVal arg As Object)
        If (Not (Me.Catalog_ProductChoiceCombination_CommitCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The Boolean stays unread in Results until a handler reads it.
            RaiseEvent Catalog_ProductChoiceCombination_CommitCompleted(Me, New Catalog_ProductChoiceCombination_CommitCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_ProductChoiceCombi"& _ 
        "nation_MarkAsDeleted", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_ProductChoiceCombination_MarkAsDeleted(ByRef token As AuthenticationToken, ByVal instance As ProductChoiceCombination) As Boolean
        ' Sends the combination to the MarkAsDeleted operation and returns the server's Boolean.
        ' As with every other call, the token comes back refreshed.
        Dim results() As Object = Me.Invoke("Catalog_ProductChoiceCombination_MarkAsDeleted", New Object() {token, instance})
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Function BeginCatalog_ProductChoiceCombination_MarkAsDeleted(ByVal token As AuthenticationToken, ByVal instance As ProductChoiceCombination, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Starts MarkAsDeleted without blocking. The result is read through
        ' EndCatalog_ProductChoiceCombination_MarkAsDeleted.
        Return Me.BeginInvoke("Catalog_ProductChoiceCombination_MarkAsDeleted", New Object() {token, instance}, callback, asyncState)
    End Function
    
    '''<remarks/>
    Public Function EndCatalog_ProductChoiceCombination_MarkAsDeleted(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        ' Index 0 is the Boolean and index 1 the token, as in the blocking form.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    '''<remarks/>
    Public Overloads Sub Catalog_ProductChoiceCombination_MarkAsDeletedAsync(ByVal token As AuthenticationToken, ByVal instance As ProductChoiceCombination)
        ' Calls the userState overload with Nothing.
        Me.Catalog_ProductChoiceCombination_MarkAsDeletedAsync(token, instance, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub Catalog_ProductChoiceCombination_MarkAsDeletedAsync(ByVal token As AuthenticationToken, ByVal instance As ProductChoiceCombination, ByVal userState As Object)
        ' The MarkAsDeleted callback field is filled on the first Async call only.
        If (Me.Catalog_ProductChoiceCombination_MarkAsDeletedOperationCompleted Is Nothing) Then
            Me.Catalog_ProductChoiceCombination_MarkAsDeletedOperationCompleted = AddressOf Me.OnCatalog_ProductChoiceCombination_MarkAsDeletedOperationCompleted
        End If
        ' The completion of this call goes to the cached delegate, and the token inside its
        ' Results is not written back to the caller's variable.
        Me.InvokeAsync("Catalog_ProductChoiceCombination_MarkAsDeleted", New Object() {token, instance}, Me.Catalog_ProductChoiceCombination_MarkAsDeletedOperationCompleted, userState)
    End Sub
    
End Class
