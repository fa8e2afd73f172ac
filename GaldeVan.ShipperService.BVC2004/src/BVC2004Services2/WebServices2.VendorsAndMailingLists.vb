' Client calls for vendor records, mailing lists and their members, and country records on a SOAP
' web service, all routed through the base class's Invoke, BeginInvoke and EndInvoke. Each
' operation comes as three members: a blocking call, a Begin call that starts the same request and
' returns an IAsyncResult, and an End call that takes that IAsyncResult and unpacks the reply.
' Every reply is an object array. Slot 0 holds the return value and the later slots hold the ByRef
' parameters in declaration order, so the token always comes back in slot 1, and a Vendor or
' Country sent ByRef comes back in slot 2. Each completed call writes the returned token into the
' caller's variable. Begin and End for one request must be paired on the same proxy instance.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace BVC2004Services2
    
    Partial Public Class WebServices2
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Sends a vendor to the create operation and waits for the reply. The attribute fixes the
        ''' SOAP action, the wrapper namespaces, literal XML serialization and wrapped parameters,
        ''' so the body is one element named after the operation that holds token and v. The
        ''' two-part action string is simply concatenated and must match the server's exactly. Both
        ''' arguments are ByRef, so whatever token and Vendor the response carries replace the
        ''' caller's values.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/ContactServi"& _ 
            "ces_Vendors_CreateNew", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ContactServices_Vendors_CreateNew(ByRef token As AuthenticationToken, ByRef v As Vendor) As Boolean
            ' Invoke finds this method's metadata by the name string, so the string must equal the
            ' name of the method that carries the attribute, or the lookup fails at run time. A
            ' SOAP fault or transport error is raised as an exception here, and in that case
            ' neither ByRef value is updated.
            Dim results() As Object = Me.Invoke("ContactServices_Vendors_CreateNew", New Object() {token, v})
            ' Slot 1 is the first ByRef parameter, so copying it back makes the caller's variable
            ' hold the token the server returned.
            token = CType(results(1),AuthenticationToken)
            ' Slot 2 is the second ByRef parameter. The caller's reference is replaced by a newly
            ' deserialized Vendor, so the object passed in is no longer what the variable points
            ' to.
            v = CType(results(2),Vendor)
            ' CType from Object to Boolean turns a Nothing in slot 0 into False rather than
            ' throwing.
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Starts the same request without blocking. The arguments are ByVal because their returned
        ''' values can only be read through EndContactServices_Vendors_CreateNew. The callback runs
        ''' when the reply arrives, and asyncState is carried unchanged on the IAsyncResult.
        ''' </summary>
        Public Function BeginContactServices_Vendors_CreateNew(ByVal token As AuthenticationToken, ByVal v As Vendor, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The name string selects the attributed synchronous method's metadata, so the
            ' asynchronous path shares its SOAP action and serialization settings.
            Return Me.BeginInvoke("ContactServices_Vendors_CreateNew", New Object() {token, v}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Must receive the IAsyncResult from BeginContactServices_Vendors_CreateNew on this same
        ''' proxy. If the reply is not in yet, it waits for it, and it rethrows any fault from the
        ''' call. It then copies the token and vendor back as the blocking version does.
        ''' </summary>
        Public Function EndContactServices_Vendors_CreateNew(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken, ByRef v As Vendor) As Boolean
            ' The array has the same layout as in the synchronous call: slot 0 is the return
            ' value, slot 1 the token, slot 2 the vendor.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            v = CType(results(2),Vendor)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Same exchange as the create call, but for the update operation. The vendor travels both
        ''' ways and the token is refreshed from the reply.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/ContactServi"& _ 
            "ces_Vendors_Update", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ContactServices_Vendors_Update(ByRef token As AuthenticationToken, ByRef v As Vendor) As Boolean
            ' A change to the operation name here must also be made to the method name and to the
            ' Begin call below, since all three locate the same metadata by this string.
            Dim results() As Object = Me.Invoke("ContactServices_Vendors_Update", New Object() {token, v})
            token = CType(results(1),AuthenticationToken)
            ' The vendor sent in is replaced by the one deserialized from the response, so any
            ' other reference to the old object does not reflect the reply.
            v = CType(results(2),Vendor)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Asynchronous start of the update. Pair it with EndContactServices_Vendors_Update to read
        ''' the result and the returned token and vendor.
        ''' </summary>
        Public Function BeginContactServices_Vendors_Update(ByVal token As AuthenticationToken, ByVal v As Vendor, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("ContactServices_Vendors_Update", New Object() {token, v}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Copies the update reply into the caller's token and vendor variables and returns the
        ''' Boolean from slot 0.
        ''' </summary>
        Public Function EndContactServices_Vendors_Update(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken, ByRef v As Vendor) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            v = CType(results(2),Vendor)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Deletes a vendor by id. Unlike create and update, vendorID is ByVal, so the response
        ''' array has only two slots, the Boolean and the token.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/ContactServi"& _ 
            "ces_Vendors_Delete", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ContactServices_Vendors_Delete(ByRef token As AuthenticationToken, ByVal vendorID As Integer) As Boolean
            ' vendorID goes out as an integer element, and nothing about the vendor comes back.
            Dim results() As Object = Me.Invoke("ContactServices_Vendors_Delete", New Object() {token, vendorID})
            ' Slot 1 is the last slot here, because token is the only ByRef parameter.
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Starts the delete without waiting. The End counterpart has no vendor parameter because
        ''' none is returned.
        ''' </summary>
        Public Function BeginContactServices_Vendors_Delete(ByVal token As AuthenticationToken, ByVal vendorID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("ContactServices_Vendors_Delete", New Object() {token, vendorID}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Returns the delete result and refreshes the caller's token from slot 1.
        ''' </summary>
        Public Function EndContactServices_Vendors_Delete(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Fetches the mailing lists as a DataSet. The token is the only argument, so slot 0 holds
        ''' the DataSet and slot 1 the token.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/ContactServi"& _ 
            "ces_MailingLists_GetLists", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ContactServices_MailingLists_GetLists(ByRef token As AuthenticationToken) As System.Data.DataSet
            Dim results() As Object = Me.Invoke("ContactServices_MailingLists_GetLists", New Object() {token})
            token = CType(results(1),AuthenticationToken)
            ' Unlike the Boolean calls, CType on a Nothing result yields Nothing here, so an
            ' absent DataSet reaches the caller as Nothing. Its tables and columns are whatever
            ' the response XML describes.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Asynchronous form of the list fetch. The token passed here is only sent; the returned
        ''' token is read back in EndContactServices_MailingLists_GetLists.
        ''' </summary>
        Public Function BeginContactServices_MailingLists_GetLists(ByVal token As AuthenticationToken, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("ContactServices_MailingLists_GetLists", New Object() {token}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Waits for the list reply if it has not arrived, then refreshes the token and returns the
        ''' DataSet.
        ''' </summary>
        Public Function EndContactServices_MailingLists_GetLists(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As System.Data.DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Same shape as the list fetch, but calls the operation for public lists. The reply again
        ''' comes back as a DataSet plus the token.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/ContactServi"& _ 
            "ces_MailingLists_GetPublicLists", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ContactServices_MailingLists_GetPublicLists(ByRef token As AuthenticationToken) As System.Data.DataSet
            ' Because the token is ByRef, calling this right after GetLists with the same variable
            ' sends the token that call returned.
            Dim results() As Object = Me.Invoke("ContactServices_MailingLists_GetPublicLists", New Object() {token})
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Asynchronous start. Pair it with EndContactServices_MailingLists_GetPublicLists.
        ''' </summary>
        Public Function BeginContactServices_MailingLists_GetPublicLists(ByVal token As AuthenticationToken, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("ContactServices_MailingLists_GetPublicLists", New Object() {token}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Returns slot 0 as a DataSet, or Nothing when the response carried none, after copying
        ''' back the token.
        ''' </summary>
        Public Function EndContactServices_MailingLists_GetPublicLists(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As System.Data.DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Fetches details for one list. Here listID is a String, while the update, delete and
        ''' member calls take an Integer, so an Integer id has to be converted to text before
        ''' calling this one.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/ContactServi"& _ 
            "ces_MailingLists_GetListInfo", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ContactServices_MailingLists_GetListInfo(ByRef token As AuthenticationToken, ByVal listID As String) As System.Data.DataSet
            ' The id is serialized as a string element inside the operation wrapper.
            Dim results() As Object = Me.Invoke("ContactServices_MailingLists_GetListInfo", New Object() {token, listID})
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Asynchronous start of the list-info fetch, using the same string id.
        ''' </summary>
        Public Function BeginContactServices_MailingLists_GetListInfo(ByVal token As AuthenticationToken, ByVal listID As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("ContactServices_MailingLists_GetListInfo", New Object() {token, listID}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Completes the list-info fetch, refreshing the token and returning the DataSet.
        ''' </summary>
        Public Function EndContactServices_MailingLists_GetListInfo(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As System.Data.DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Creates a mailing list from a name and an integer flag. The reply reports only a
        ''' Boolean, so this call by itself gives the caller no id for the new list.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/ContactServi"& _ 
            "ces_MailingLists_CreateNewList", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ContactServices_MailingLists_CreateNewList(ByRef token As AuthenticationToken, ByVal name As String, ByVal isPrivate As Integer) As Boolean
            ' name and isPrivate are sent in this order. Invoke maps array elements to the
            ' method's parameters by position, so the order must follow the signature.
            Dim results() As Object = Me.Invoke("ContactServices_MailingLists_CreateNewList", New Object() {token, name, isPrivate})
            ' Only the token is ByRef, so slot 1 is the last slot of the reply.
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Asynchronous start of list creation with the same three inputs.
        ''' </summary>
        Public Function BeginContactServices_MailingLists_CreateNewList(ByVal token As AuthenticationToken, ByVal name As String, ByVal isPrivate As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("ContactServices_MailingLists_CreateNewList", New Object() {token, name, isPrivate}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Completes list creation. A Nothing in slot 0 converts to False.
        ''' </summary>
        Public Function EndContactServices_MailingLists_CreateNewList(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Renames a list and sets its flag in one request, identifying the list by the integer
        ''' listID.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/ContactServi"& _ 
            "ces_MailingLists_UpdateList", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ContactServices_MailingLists_UpdateList(ByRef token As AuthenticationToken, ByVal listID As Integer, ByVal newName As String, ByVal isPrivate As Integer) As Boolean
            ' Four arguments go out in declaration order. Reordering the array without reordering
            ' the parameters would pair values with the wrong elements.
            Dim results() As Object = Me.Invoke("ContactServices_MailingLists_UpdateList", New Object() {token, listID, newName, isPrivate})
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Asynchronous start of the list update, with id, new name and flag.
        ''' </summary>
        Public Function BeginContactServices_MailingLists_UpdateList(ByVal token As AuthenticationToken, ByVal listID As Integer, ByVal newName As String, ByVal isPrivate As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("ContactServices_MailingLists_UpdateList", New Object() {token, listID, newName, isPrivate}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Completes the list update, copies back the token and returns the Boolean.
        ''' </summary>
        Public Function EndContactServices_MailingLists_UpdateList(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Deletes a mailing list by its integer id and reports the outcome as a Boolean.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/ContactServi"& _ 
            "ces_MailingLists_DeleteList", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ContactServices_MailingLists_DeleteList(ByRef token As AuthenticationToken, ByVal listID As Integer) As Boolean
            ' Uses the same two-slot reply layout as the vendor delete.
            Dim results() As Object = Me.Invoke("ContactServices_MailingLists_DeleteList", New Object() {token, listID})
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Asynchronous start of the list delete.
        ''' </summary>
        Public Function BeginContactServices_MailingLists_DeleteList(ByVal token As AuthenticationToken, ByVal listID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("ContactServices_MailingLists_DeleteList", New Object() {token, listID}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Completes the list delete and refreshes the token.
        ''' </summary>
        Public Function EndContactServices_MailingLists_DeleteList(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Returns the members of one list as a DataSet, keyed by the integer listID.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/ContactServi"& _ 
            "ces_MailingLists_GetMembers", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ContactServices_MailingLists_GetMembers(ByRef token As AuthenticationToken, ByVal listID As Integer) As System.Data.DataSet
            ' Uses the same reply layout as the other DataSet calls: the data in slot 0 and the
            ' token in slot 1.
            Dim results() As Object = Me.Invoke("ContactServices_MailingLists_GetMembers", New Object() {token, listID})
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Asynchronous start of the member fetch.
        ''' </summary>
        Public Function BeginContactServices_MailingLists_GetMembers(ByVal token As AuthenticationToken, ByVal listID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("ContactServices_MailingLists_GetMembers", New Object() {token, listID}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Completes the member fetch. The DataSet may be Nothing if the response held none.
        ''' </summary>
        Public Function EndContactServices_MailingLists_GetMembers(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As System.Data.DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Counterpart of the member fetch that calls the operation named for non-members of the
        ''' list, with the same argument and reply layout.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/ContactServi"& _ 
            "ces_MailingLists_GetNonMembers", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ContactServices_MailingLists_GetNonMembers(ByRef token As AuthenticationToken, ByVal listID As Integer) As System.Data.DataSet
            ' The only difference from the member fetch is the operation name, which selects the
            ' SOAP action from the attribute above.
            Dim results() As Object = Me.Invoke("ContactServices_MailingLists_GetNonMembers", New Object() {token, listID})
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Asynchronous start of the non-member fetch.
        ''' </summary>
        Public Function BeginContactServices_MailingLists_GetNonMembers(ByVal token As AuthenticationToken, ByVal listID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("ContactServices_MailingLists_GetNonMembers", New Object() {token, listID}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Completes the non-member fetch and refreshes the token.
        ''' </summary>
        Public Function EndContactServices_MailingLists_GetNonMembers(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As System.Data.DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Adds an e-mail address to a list. The address is sent as given, with no checking on this
        ''' side.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/ContactServi"& _ 
            "ces_MailingLists_AddMember", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ContactServices_MailingLists_AddMember(ByRef token As AuthenticationToken, ByVal listID As Integer, ByVal emailAddress As String) As Boolean
            ' The arguments go out as token, listID and emailAddress, in this order.
            Dim results() As Object = Me.Invoke("ContactServices_MailingLists_AddMember", New Object() {token, listID, emailAddress})
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Asynchronous start of adding a member.
        ''' </summary>
        Public Function BeginContactServices_MailingLists_AddMember(ByVal token As AuthenticationToken, ByVal listID As Integer, ByVal emailAddress As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("ContactServices_MailingLists_AddMember", New Object() {token, listID, emailAddress}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Completes adding a member and returns its Boolean.
        ''' </summary>
        Public Function EndContactServices_MailingLists_AddMember(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Removes an address from a list. It takes the same three inputs as the add call and
        ''' returns a Boolean.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/ContactServi"& _ 
            "ces_MailingLists_RemoveMember", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ContactServices_MailingLists_RemoveMember(ByRef token As AuthenticationToken, ByVal listID As Integer, ByVal emailAddress As String) As Boolean
            ' Only the token is updated from the reply; the list id and address are not echoed
            ' back.
            Dim results() As Object = Me.Invoke("ContactServices_MailingLists_RemoveMember", New Object() {token, listID, emailAddress})
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Asynchronous start of removing a member.
        ''' </summary>
        Public Function BeginContactServices_MailingLists_RemoveMember(ByVal token As AuthenticationToken, ByVal listID As Integer, ByVal emailAddress As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("ContactServices_MailingLists_RemoveMember", New Object() {token, listID, emailAddress}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Completes removing a member.
        ''' </summary>
        Public Function EndContactServices_MailingLists_RemoveMember(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Asks whether an address is on a list. Here the Boolean is the answer itself, and a
        ''' Nothing in slot 0 also reads as False.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/ContactServi"& _ 
            "ces_MailingLists_CheckMemberShip", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ContactServices_MailingLists_CheckMemberShip(ByRef token As AuthenticationToken, ByVal listID As Integer, ByVal emailAddress As String) As Boolean
            ' Three arguments and a two-slot reply, the same layout as the add and remove calls.
            Dim results() As Object = Me.Invoke("ContactServices_MailingLists_CheckMemberShip", New Object() {token, listID, emailAddress})
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Asynchronous start of the membership check.
        ''' </summary>
        Public Function BeginContactServices_MailingLists_CheckMemberShip(ByVal token As AuthenticationToken, ByVal listID As Integer, ByVal emailAddress As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("ContactServices_MailingLists_CheckMemberShip", New Object() {token, listID, emailAddress}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Completes the membership check and returns its Boolean after copying back the token.
        ''' </summary>
        Public Function EndContactServices_MailingLists_CheckMemberShip(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Looks up one Country by its code string. The Country is the return value in slot 0, not
        ''' a ByRef parameter.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/ContentServic"& _ 
            "es_Countries_GetByCode", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ContentServices_Countries_GetByCode(ByRef token As AuthenticationToken, ByVal code As String) As Country
            Dim results() As Object = Me.Invoke("ContentServices_Countries_GetByCode", New Object() {token, code})
            token = CType(results(1),AuthenticationToken)
            ' CType yields Nothing if the response held no country, so the caller receives Nothing
            ' rather than an exception.
            Return CType(results(0),Country)
        End Function
        
        ''' <summary>
        ''' Asynchronous start of the country lookup.
        ''' </summary>
        Public Function BeginContentServices_Countries_GetByCode(ByVal token As AuthenticationToken, ByVal code As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("ContentServices_Countries_GetByCode", New Object() {token, code}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Completes the lookup and returns the Country from slot 0.
        ''' </summary>
        Public Function EndContentServices_Countries_GetByCode(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Country
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Country)
        End Function
        
        ''' <summary>
        ''' Updates a country. As in the vendor calls, c is ByRef, and slot 2 carries back the
        ''' Country from the reply.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/ContentServic"& _ 
            "es_Countries_Update", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ContentServices_Countries_Update(ByRef token As AuthenticationToken, ByRef c As Country) As Boolean
            Dim results() As Object = Me.Invoke("ContentServices_Countries_Update", New Object() {token, c})
            token = CType(results(1),AuthenticationToken)
            ' The caller's reference is replaced by the object deserialized from the reply.
            c = CType(results(2),Country)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Asynchronous start of the country update. Read the returned country through
        ''' EndContentServices_Countries_Update.
        ''' </summary>
        Public Function BeginContentServices_Countries_Update(ByVal token As AuthenticationToken, ByVal c As Country, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("ContentServices_Countries_Update", New Object() {token, c}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Copies the token and country back from slots 1 and 2 and returns the Boolean from slot
        ''' 0.
        ''' </summary>
        Public Function EndContentServices_Countries_Update(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken, ByRef c As Country) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            c = CType(results(2),Country)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Creates a country, with the same argument and reply shape as the country update.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/ContentServic"& _ 
            "es_Countries_CreateNew", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ContentServices_Countries_CreateNew(ByRef token As AuthenticationToken, ByRef c As Country) As Boolean
            Dim results() As Object = Me.Invoke("ContentServices_Countries_CreateNew", New Object() {token, c})
            token = CType(results(1),AuthenticationToken)
            ' Whatever Country the response carries replaces the caller's object.
            c = CType(results(2),Country)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Asynchronous start of country creation.
        ''' </summary>
        Public Function BeginContentServices_Countries_CreateNew(ByVal token As AuthenticationToken, ByVal c As Country, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("ContentServices_Countries_CreateNew", New Object() {token, c}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Completes country creation, updating the caller's token and country variables.
        ''' </summary>
        Public Function EndContentServices_Countries_CreateNew(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken, ByRef c As Country) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            c = CType(results(2),Country)
            Return CType(results(0),Boolean)
        End Function
    End Class
End Namespace
