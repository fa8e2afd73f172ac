' Client-side SOAP calls to a remote web service that manages workflow steps (move down, look up
' by id, insert, update, list by workflow, delete) and catalog categories (look up by id, insert),
' plus the completion handler for a move-up call. Each operation comes in three forms that all
' hand the same argument array, in the same order, to the base protocol class: a blocking call, a
' Begin/End pair, and an event-based Async call. Every call sends an AuthenticationToken as its
' first argument. The service sends back a possibly changed token as the second result, which the
' blocking and End forms write into the caller's ByRef variable. The Async forms store one
' completion delegate per operation in a field the first time they run, and that delegate turns
' the library's completion data into the operation's own completed event.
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
    ''' Runs when a MoveUp request started through InvokeAsync finishes; the library passes its
    ''' InvokeCompletedEventArgs boxed as Object, so the handler casts it back before using it.
    ''' </summary>
    Private Sub OnBusinessRules_WorkFlowStep_MoveUpOperationCompleted(ByVal arg As Object)
        ' The event is raised only when at least one handler is attached; with no subscribers the
        ' finished result is simply dropped.
        If (Not (Me.BusinessRules_WorkFlowStep_MoveUpCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Results, Error, Cancelled and UserState are copied into the operation-specific args,
            ' so a failed or cancelled call still raises the event and subscribers must check
            ' Error and Cancelled before reading the result.
            RaiseEvent BusinessRules_WorkFlowStep_MoveUpCompleted(Me, New BusinessRules_WorkFlowStep_MoveUpCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' The action string is split across two literals joined with &amp;, which gives one SOAPAction
    ''' value. Literal use with the Wrapped style means the parameters travel inside one element
    ''' named after the method in the request namespace. Renaming parameters or reordering the
    ''' argument array changes the XML the service receives.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/BusinessRules_WorkFlowS"& _ 
        "tep_MoveDown", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function BusinessRules_WorkFlowStep_MoveDown(ByRef token As AuthenticationToken, ByVal stepId As String, ByVal workFlowId As String) As Boolean
        ' Blocks until the response arrives. results(0) holds the return value and results(1) the
        ' token echoed back for the ByRef parameter; for example, a reply of {True, newToken}
        ' makes the method return True and leaves newToken in the caller's variable.
        Dim results() As Object = Me.Invoke("BusinessRules_WorkFlowStep_MoveDown", New Object() {token, stepId, workFlowId})
        ' If Invoke throws, for example on a SOAP fault, this line never runs, so the caller keeps
        ' the token it passed in.
        token = CType(results(1),AuthenticationToken)
        ' Because the cast is to Boolean, a Nothing in results(0) comes out as False.
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Starts the same request without blocking. The token is taken ByVal here because the
    ''' refreshed token only becomes available when EndBusinessRules_WorkFlowStep_MoveDown is
    ''' called.
    ''' </summary>
    Public Function BeginBusinessRules_WorkFlowStep_MoveDown(ByVal token As AuthenticationToken, ByVal stepId As String, ByVal workFlowId As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("BusinessRules_WorkFlowStep_MoveDown", New Object() {token, stepId, workFlowId}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Pass this the IAsyncResult from BeginBusinessRules_WorkFlowStep_MoveDown, because the
    ''' results array is read with this operation's positions and types. EndInvoke waits if the call
    ''' is still running and rethrows any error the request hit.
    ''' </summary>
    Public Function EndBusinessRules_WorkFlowStep_MoveDown(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        ' Same layout as the blocking form: slot 1 is the returned token, which is written into
        ' the caller's ByRef variable.
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Convenience overload that passes Nothing as userState, so completion handlers cannot tell
    ''' these calls apart by state.
    ''' </summary>
    Public Overloads Sub BusinessRules_WorkFlowStep_MoveDownAsync(ByVal token As AuthenticationToken, ByVal stepId As String, ByVal workFlowId As String)
        Me.BusinessRules_WorkFlowStep_MoveDownAsync(token, stepId, workFlowId, Nothing)
    End Sub
    
    ''' <summary>
    ''' The token is passed ByVal and is never written back; the service's reply, including any new
    ''' token, reaches subscribers only through the Results array carried by the completed event.
    ''' </summary>
    Public Overloads Sub BusinessRules_WorkFlowStep_MoveDownAsync(ByVal token As AuthenticationToken, ByVal stepId As String, ByVal workFlowId As String, ByVal userState As Object)
        ' The completion delegate is created once and kept in the field, so later calls reuse the
        ' same delegate instead of allocating a new one each time.
        If (Me.BusinessRules_WorkFlowStep_MoveDownOperationCompleted Is Nothing) Then
            Me.BusinessRules_WorkFlowStep_MoveDownOperationCompleted = AddressOf Me.OnBusinessRules_WorkFlowStep_MoveDownOperationCompleted
        End If
        ' The argument order must match the blocking form, because the library serialises the
        ' parameters in the order given in this array.
        Me.InvokeAsync("BusinessRules_WorkFlowStep_MoveDown", New Object() {token, stepId, workFlowId}, Me.BusinessRules_WorkFlowStep_MoveDownOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Same pattern as the MoveUp handler: it casts the boxed InvokeCompletedEventArgs and raises
    ''' the MoveDown event only if someone subscribed.
    ''' </summary>
    Private Sub OnBusinessRules_WorkFlowStep_MoveDownOperationCompleted(ByVal arg As Object)
        If (Not (Me.BusinessRules_WorkFlowStep_MoveDownCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent BusinessRules_WorkFlowStep_MoveDownCompleted(Me, New BusinessRules_WorkFlowStep_MoveDownCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Looks up one workflow step by its identifier string, using the same wrapped literal binding
    ''' as the other operations.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/BusinessRules_WorkFlowS"& _ 
        "tep_FindByBvin", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function BusinessRules_WorkFlowStep_FindByBvin(ByRef token As AuthenticationToken, ByVal bvin As String) As WorkFlowStep
        ' The request array is {token, bvin}, so results(1) is again the echoed token and
        ' results(0) the step.
        Dim results() As Object = Me.Invoke("BusinessRules_WorkFlowStep_FindByBvin", New Object() {token, bvin})
        token = CType(results(1),AuthenticationToken)
        ' If the reply holds no step, results(0) is Nothing and the cast passes it through
        ' unchanged, so callers should check for Nothing.
        Return CType(results(0),WorkFlowStep)
    End Function
    
    ''' <summary>
    ''' Non-blocking start of the lookup; the matching End method recovers both the step and the
    ''' refreshed token.
    ''' </summary>
    Public Function BeginBusinessRules_WorkFlowStep_FindByBvin(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("BusinessRules_WorkFlowStep_FindByBvin", New Object() {token, bvin}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Pass the IAsyncResult returned by BeginBusinessRules_WorkFlowStep_FindByBvin. A Nothing
    ''' result is passed through the cast in the same way as in the blocking form.
    ''' </summary>
    Public Function EndBusinessRules_WorkFlowStep_FindByBvin(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As WorkFlowStep
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),WorkFlowStep)
    End Function
    
    ''' <summary>
    ''' Overload that passes no user state.
    ''' </summary>
    Public Overloads Sub BusinessRules_WorkFlowStep_FindByBvinAsync(ByVal token As AuthenticationToken, ByVal bvin As String)
        Me.BusinessRules_WorkFlowStep_FindByBvinAsync(token, bvin, Nothing)
    End Sub
    
    ''' <summary>
    ''' The completion delegate is cached in its field the first time this runs, and each later
    ''' lookup reuses it.
    ''' </summary>
    Public Overloads Sub BusinessRules_WorkFlowStep_FindByBvinAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal userState As Object)
        If (Me.BusinessRules_WorkFlowStep_FindByBvinOperationCompleted Is Nothing) Then
            Me.BusinessRules_WorkFlowStep_FindByBvinOperationCompleted = AddressOf Me.OnBusinessRules_WorkFlowStep_FindByBvinOperationCompleted
        End If
        ' Sends {token, bvin}, the same layout as the blocking lookup, so the Results array seen
        ' by subscribers has the step in slot 0.
        Me.InvokeAsync("BusinessRules_WorkFlowStep_FindByBvin", New Object() {token, bvin}, Me.BusinessRules_WorkFlowStep_FindByBvinOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Forwards the finished lookup to subscribers of the FindByBvin completed event, including any
    ''' error or cancellation.
    ''' </summary>
    Private Sub OnBusinessRules_WorkFlowStep_FindByBvinOperationCompleted(ByVal arg As Object)
        If (Not (Me.BusinessRules_WorkFlowStep_FindByBvinCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent BusinessRules_WorkFlowStep_FindByBvinCompleted(Me, New BusinessRules_WorkFlowStep_FindByBvinCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Sends a whole WorkFlowStep object, which is serialised into the request body, and returns
    ''' the service's Boolean answer.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/BusinessRules_WorkFlowS"& _ 
        "tep_Insert", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function BusinessRules_WorkFlowStep_Insert(ByRef token As AuthenticationToken, ByVal w As WorkFlowStep) As Boolean
        ' The step is sent by value over the wire, so changes the service makes to it are not
        ' reflected in the caller's object; only the token comes back.
        Dim results() As Object = Me.Invoke("BusinessRules_WorkFlowStep_Insert", New Object() {token, w})
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Non-blocking form of the insert; the Boolean and the refreshed token are read later by
    ''' EndBusinessRules_WorkFlowStep_Insert.
    ''' </summary>
    Public Function BeginBusinessRules_WorkFlowStep_Insert(ByVal token As AuthenticationToken, ByVal w As WorkFlowStep, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("BusinessRules_WorkFlowStep_Insert", New Object() {token, w}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Results are read with the insert layout, so this must be given the IAsyncResult from
    ''' BeginBusinessRules_WorkFlowStep_Insert.
    ''' </summary>
    Public Function EndBusinessRules_WorkFlowStep_Insert(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Overload that passes Nothing as user state.
    ''' </summary>
    Public Overloads Sub BusinessRules_WorkFlowStep_InsertAsync(ByVal token As AuthenticationToken, ByVal w As WorkFlowStep)
        Me.BusinessRules_WorkFlowStep_InsertAsync(token, w, Nothing)
    End Sub
    
    ''' <summary>
    ''' Event-based insert; the outcome arrives in the InsertCompleted event, and errors show up in
    ''' its Error value rather than being thrown here.
    ''' </summary>
    Public Overloads Sub BusinessRules_WorkFlowStep_InsertAsync(ByVal token As AuthenticationToken, ByVal w As WorkFlowStep, ByVal userState As Object)
        If (Me.BusinessRules_WorkFlowStep_InsertOperationCompleted Is Nothing) Then
            Me.BusinessRules_WorkFlowStep_InsertOperationCompleted = AddressOf Me.OnBusinessRules_WorkFlowStep_InsertOperationCompleted
        End If
        ' The argument array matches the blocking form, {token, w}.
        Me.InvokeAsync("BusinessRules_WorkFlowStep_Insert", New Object() {token, w}, Me.BusinessRules_WorkFlowStep_InsertOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Raises the InsertCompleted event only when handlers are attached.
    ''' </summary>
    Private Sub OnBusinessRules_WorkFlowStep_InsertOperationCompleted(ByVal arg As Object)
        If (Not (Me.BusinessRules_WorkFlowStep_InsertCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent BusinessRules_WorkFlowStep_InsertCompleted(Me, New BusinessRules_WorkFlowStep_InsertCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Sends an edited WorkFlowStep to replace the stored one; the parameter layout is the same as
    ''' for insert, only the action differs.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/BusinessRules_WorkFlowS"& _ 
        "tep_Update", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function BusinessRules_WorkFlowStep_Update(ByRef token As AuthenticationToken, ByVal w As WorkFlowStep) As Boolean
        ' A reply of {False, t} makes the method return False and still updates the caller's token
        ' to t.
        Dim results() As Object = Me.Invoke("BusinessRules_WorkFlowStep_Update", New Object() {token, w})
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Non-blocking form of the update.
    ''' </summary>
    Public Function BeginBusinessRules_WorkFlowStep_Update(ByVal token As AuthenticationToken, ByVal w As WorkFlowStep, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("BusinessRules_WorkFlowStep_Update", New Object() {token, w}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Use with the IAsyncResult from BeginBusinessRules_WorkFlowStep_Update; slot 0 is cast to
    ''' Boolean and slot 1 to the token.
    ''' </summary>
    Public Function EndBusinessRules_WorkFlowStep_Update(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Overload that passes no user state.
    ''' </summary>
    Public Overloads Sub BusinessRules_WorkFlowStep_UpdateAsync(ByVal token As AuthenticationToken, ByVal w As WorkFlowStep)
        Me.BusinessRules_WorkFlowStep_UpdateAsync(token, w, Nothing)
    End Sub
    
    ''' <summary>
    ''' Event-based update; the completion delegate is created on the first call and then reused.
    ''' </summary>
    Public Overloads Sub BusinessRules_WorkFlowStep_UpdateAsync(ByVal token As AuthenticationToken, ByVal w As WorkFlowStep, ByVal userState As Object)
        If (Me.BusinessRules_WorkFlowStep_UpdateOperationCompleted Is Nothing) Then
            Me.BusinessRules_WorkFlowStep_UpdateOperationCompleted = AddressOf Me.OnBusinessRules_WorkFlowStep_UpdateOperationCompleted
        End If
        Me.InvokeAsync("BusinessRules_WorkFlowStep_Update", New Object() {token, w}, Me.BusinessRules_WorkFlowStep_UpdateOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Passes the finished update, including any error or cancellation, to subscribers of
    ''' UpdateCompleted.
    ''' </summary>
    Private Sub OnBusinessRules_WorkFlowStep_UpdateOperationCompleted(ByVal arg As Object)
        If (Not (Me.BusinessRules_WorkFlowStep_UpdateCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent BusinessRules_WorkFlowStep_UpdateCompleted(Me, New BusinessRules_WorkFlowStep_UpdateCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Returns every step the service reports for one workflow as an array.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/BusinessRules_WorkFlowS"& _ 
        "tep_FindByWorkFlowId", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function BusinessRules_WorkFlowStep_FindByWorkFlowId(ByRef token As AuthenticationToken, ByVal workFlowId As String) As WorkFlowStep()
        ' Sends {token, workFlowId}; the reply array has the step array in slot 0 and the token in
        ' slot 1.
        Dim results() As Object = Me.Invoke("BusinessRules_WorkFlowStep_FindByWorkFlowId", New Object() {token, workFlowId})
        token = CType(results(1),AuthenticationToken)
        ' The cast is to a WorkFlowStep array, so a Nothing in slot 0 comes back as Nothing rather
        ' than as an empty array; callers should check before looping.
        Return CType(results(0),WorkFlowStep())
    End Function
    
    ''' <summary>
    ''' Non-blocking start of the workflow-wide lookup.
    ''' </summary>
    Public Function BeginBusinessRules_WorkFlowStep_FindByWorkFlowId(ByVal token As AuthenticationToken, ByVal workFlowId As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("BusinessRules_WorkFlowStep_FindByWorkFlowId", New Object() {token, workFlowId}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Must receive the IAsyncResult from BeginBusinessRules_WorkFlowStep_FindByWorkFlowId so that
    ''' slot 0 is read as a step array.
    ''' </summary>
    Public Function EndBusinessRules_WorkFlowStep_FindByWorkFlowId(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As WorkFlowStep()
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),WorkFlowStep())
    End Function
    
    ''' <summary>
    ''' Overload that passes Nothing as user state.
    ''' </summary>
    Public Overloads Sub BusinessRules_WorkFlowStep_FindByWorkFlowIdAsync(ByVal token As AuthenticationToken, ByVal workFlowId As String)
        Me.BusinessRules_WorkFlowStep_FindByWorkFlowIdAsync(token, workFlowId, Nothing)
    End Sub
    
    ''' <summary>
    ''' Event-based list call; the step array reaches subscribers through the event args' Results.
    ''' </summary>
    Public Overloads Sub BusinessRules_WorkFlowStep_FindByWorkFlowIdAsync(ByVal token As AuthenticationToken, ByVal workFlowId As String, ByVal userState As Object)
        If (Me.BusinessRules_WorkFlowStep_FindByWorkFlowIdOperationCompleted Is Nothing) Then
            Me.BusinessRules_WorkFlowStep_FindByWorkFlowIdOperationCompleted = AddressOf Me.OnBusinessRules_WorkFlowStep_FindByWorkFlowIdOperationCompleted
        End If
        Me.InvokeAsync("BusinessRules_WorkFlowStep_FindByWorkFlowId", New Object() {token, workFlowId}, Me.BusinessRules_WorkFlowStep_FindByWorkFlowIdOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Raises FindByWorkFlowIdCompleted only when a handler is attached.
    ''' </summary>
    Private Sub OnBusinessRules_WorkFlowStep_FindByWorkFlowIdOperationCompleted(ByVal arg As Object)
        If (Not (Me.BusinessRules_WorkFlowStep_FindByWorkFlowIdCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent BusinessRules_WorkFlowStep_FindByWorkFlowIdCompleted(Me, New BusinessRules_WorkFlowStep_FindByWorkFlowIdCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Removes a step by its identifier string; the Boolean reply is passed straight back to the
    ''' caller.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/BusinessRules_WorkFlowS"& _ 
        "tep_Delete", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function BusinessRules_WorkFlowStep_Delete(ByRef token As AuthenticationToken, ByVal bvin As String) As Boolean
        ' The request layout is {token, bvin}, the same as for the by-id lookup, but it is sent
        ' under the delete action.
        Dim results() As Object = Me.Invoke("BusinessRules_WorkFlowStep_Delete", New Object() {token, bvin})
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Non-blocking form of the delete.
    ''' </summary>
    Public Function BeginBusinessRules_WorkFlowStep_Delete(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("BusinessRules_WorkFlowStep_Delete", New Object() {token, bvin}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Use with the IAsyncResult from BeginBusinessRules_WorkFlowStep_Delete.
    ''' </summary>
    Public Function EndBusinessRules_WorkFlowStep_Delete(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Overload that passes no user state.
    ''' </summary>
    Public Overloads Sub BusinessRules_WorkFlowStep_DeleteAsync(ByVal token As AuthenticationToken, ByVal bvin As String)
        Me.BusinessRules_WorkFlowStep_DeleteAsync(token, bvin, Nothing)
    End Sub
    
    ''' <summary>
    ''' Event-based delete; the delegate field is filled on the first call only.
    ''' </summary>
    Public Overloads Sub BusinessRules_WorkFlowStep_DeleteAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal userState As Object)
        If (Me.BusinessRules_WorkFlowStep_DeleteOperationCompleted Is Nothing) Then
            Me.BusinessRules_WorkFlowStep_DeleteOperationCompleted = AddressOf Me.OnBusinessRules_WorkFlowStep_DeleteOperationCompleted
        End If
        Me.InvokeAsync("BusinessRules_WorkFlowStep_Delete", New Object() {token, bvin}, Me.BusinessRules_WorkFlowStep_DeleteOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Forwards the finished delete to DeleteCompleted subscribers.
    ''' </summary>
    Private Sub OnBusinessRules_WorkFlowStep_DeleteOperationCompleted(ByVal arg As Object)
        If (Not (Me.BusinessRules_WorkFlowStep_DeleteCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent BusinessRules_WorkFlowStep_DeleteCompleted(Me, New BusinessRules_WorkFlowStep_DeleteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Category operations use the same namespaces and wrapped literal binding as the workflow-step
    ''' ones; only the action name and the Category result type differ.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_Category_FindByBv"& _ 
        "in", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_Category_FindByBvin(ByRef token As AuthenticationToken, ByVal bvin As String) As Category
        ' Sends {token, bvin} and reads the category from slot 0 and the token from slot 1.
        Dim results() As Object = Me.Invoke("Catalog_Category_FindByBvin", New Object() {token, bvin})
        token = CType(results(1),AuthenticationToken)
        ' A Nothing in slot 0 is passed through the cast, so a lookup with no match gives Nothing
        ' to the caller.
        Return CType(results(0),Category)
    End Function
    
    ''' <summary>
    ''' Non-blocking start of the category lookup.
    ''' </summary>
    Public Function BeginCatalog_Category_FindByBvin(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Catalog_Category_FindByBvin", New Object() {token, bvin}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Pass the IAsyncResult from BeginCatalog_Category_FindByBvin so that slot 0 is cast to
    ''' Category.
    ''' </summary>
    Public Function EndCatalog_Category_FindByBvin(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Category
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Category)
    End Function
    
    ''' <summary>
    ''' Overload that passes Nothing as user state.
    ''' </summary>
    Public Overloads Sub Catalog_Category_FindByBvinAsync(ByVal token As AuthenticationToken, ByVal bvin As String)
        Me.Catalog_Category_FindByBvinAsync(token, bvin, Nothing)
    End Sub
    
    ''' <summary>
    ''' Event-based category lookup; the completion delegate is cached in its field the first time
    ''' this runs.
    ''' </summary>
    Public Overloads Sub Catalog_Category_FindByBvinAsync(ByVal token As AuthenticationToken, ByVal bvin As String, ByVal userState As Object)
        If (Me.Catalog_Category_FindByBvinOperationCompleted Is Nothing) Then
            Me.Catalog_Category_FindByBvinOperationCompleted = AddressOf Me.OnCatalog_Category_FindByBvinOperationCompleted
        End If
        Me.InvokeAsync("Catalog_Category_FindByBvin", New Object() {token, bvin}, Me.Catalog_Category_FindByBvinOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Raises Catalog_Category_FindByBvinCompleted with the Results, Error, Cancelled and UserState
    ''' of the finished call, but only when subscribed.
    ''' </summary>
    Private Sub OnCatalog_Category_FindByBvinOperationCompleted(ByVal arg As Object)
        If (Not (Me.Catalog_Category_FindByBvinCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent Catalog_Category_FindByBvinCompleted(Me, New Catalog_Category_FindByBvinCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' The action name fits in one literal here, so it is not split the way the longer ones are.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3/Catalog_Category_Insert", RequestNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", ResponseNamespace:="http://www.bvsoftware.com/Schemas/Bvc5/2006/01/WebServices3", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function Catalog_Category_Insert(ByRef token As AuthenticationToken, ByVal c As Category) As Boolean
        ' Sends the whole Category object as {token, c}; the reply layout is {Boolean, token}, as
        ' for the other insert and update calls.
        Dim results() As Object = Me.Invoke("Catalog_Category_Insert", New Object() {token, c})
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Non-blocking form of the category insert.
    ''' </summary>
    Public Function BeginCatalog_Category_Insert(ByVal token As AuthenticationToken, ByVal c As Category, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Catalog_Category_Insert", New Object() {token, c}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Must be given the IAsyncResult from BeginCatalog_Category_Insert; it writes the returned
    ''' token into the ByRef argument and returns the Boolean.
    ''' </summary>
    Public Function EndCatalog_Category_Insert(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
        Dim results() As Object = Me.EndInvoke(asyncResult)
        token = CType(results(1),AuthenticationToken)
        Return CType(results(0),Boolean)
    End Function
    
    ''' <summary>
    ''' Overload that passes no user state.
    ''' </summary>
    Public Overloads Sub Catalog_Category_InsertAsync(ByVal token As AuthenticationToken, ByVal c As Category)
        Me.Catalog_Category_InsertAsync(token, c, Nothing)
    End Sub
    
    ''' <summary>
    ''' Event-based category insert; as with the others, the token is passed by value and any new
    ''' token is seen only through the completion data.
    ''' </summary>
    Public Overloads Sub Catalog_Category_InsertAsync(ByVal token As AuthenticationToken, ByVal c As Category, ByVal userState As Object)
        If (Me.Catalog_Category_InsertOperationCompleted Is Nothing) Then
            Me.Catalog_Category_InsertOperationCompleted = AddressOf Me.OnCatalog_Category_InsertOperationCompleted
        End If
        ' Hands the library the cached delegate stored in
        ' Catalog_Category_InsertOperationCompleted, which the library calls once the request
        ' finishes.
        Me.InvokeAsync("Catalog_Category_Insert", New Object() {token, c}, Me.Catalog_Category_InsertOperationCompleted, userState)
    End Sub
    
End Class
