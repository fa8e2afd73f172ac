' Client-side SOAP proxy calls for gift-certificate maintenance, sales reports and role
' membership. Each call packs its arguments into a document/literal wrapped request, posts it
' through the inherited SoapHttpClientProtocol machinery and unpacks the reply. Every remote call
' carries an AuthenticationToken, and the reply returns a token in slot 1 of the result array. The
' blocking wrappers write that token back into the caller's ByRef variable, so the next call sends
' the refreshed value. Most operations come as a trio: a blocking call, a Begin method that starts
' the same request without waiting, and an End method that collects the result. Begin and End
' carry no SOAP attribute; the framework resolves them through the attributed blocking method
' whose name they pass.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace BVC2004Services2
    
    Partial Public Class WebServices2
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' The action and the namespaces must agree with what the service expects. Literal use with
        ''' Wrapped style means the arguments travel as child elements of one element named after
        ''' the operation, taking their element names from this method's parameter names. The reply
        ''' is unwrapped the same way.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/PaymentSe"& _
            "rvices_GiftCertificates_DeleteCertificate", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function PaymentServices_GiftCertificates_DeleteCertificate(ByRef token As AuthenticationToken, ByVal certificateID As String) As Boolean
            ' Invoke looks up this method's SOAP metadata by the name string, so the string must
            ' stay identical to the method's own name; renaming one without the other fails at run
            ' time. Array positions map to the signature's parameters in order.
            Dim results() As Object = Me.Invoke("PaymentServices_GiftCertificates_DeleteCertificate", New Object() {token, certificateID})
            ' Index 0 holds the operation's return value and indexes 1 onward hold the ByRef
            ' parameters in signature order, so token is slot 1. If Invoke throws, for example on
            ' a SOAP fault, this line is not reached and the caller keeps the token it passed in.
            token = CType(results(1),AuthenticationToken)
            ' CType unboxes the returned value; what True or False means is decided by the
            ' service.
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Starts the same request as the blocking version and returns at once. token is passed
        ''' ByVal because nothing comes back until the End method runs. The callback, if supplied,
        ''' fires when the response arrives, and asyncState comes back unchanged through
        ''' IAsyncResult.AsyncState.
        ''' </summary>
        Public Function BeginPaymentServices_GiftCertificates_DeleteCertificate(ByVal token As AuthenticationToken, ByVal certificateID As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The name passed here must match the blocking method's name, since that method's
            ' attribute supplies the action and namespaces used for the asynchronous request.
            Return Me.BeginInvoke("PaymentServices_GiftCertificates_DeleteCertificate", New Object() {token, certificateID}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Completes a call started by the matching Begin method and must be given the exact
        ''' IAsyncResult that Begin returned. It waits if the response has not yet arrived, and any
        ''' error from the request is raised here rather than in Begin.
        ''' </summary>
        Public Function EndPaymentServices_GiftCertificates_DeleteCertificate(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
            ' EndInvoke returns the same result array layout as Invoke, so the indexes below
            ' mirror the blocking method.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' The refreshed token reaches the caller only through this ByRef parameter; code that
            ' ignores it keeps using the value it sent with Begin.
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Same wrapped literal binding. Here the certificate is both sent and returned, so the
        ''' response carries it as an extra slot after the token.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/PaymentSe"& _
            "rvices_GiftCertificates_UpdateCertificate", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function PaymentServices_GiftCertificates_UpdateCertificate(ByRef token As AuthenticationToken, ByRef gc As GiftCertificate) As Boolean
            ' gc is serialized into the request by its public serializable members. The service's
            ' version comes back as a separately deserialized object, not as edits to the instance
            ' passed in.
            Dim results() As Object = Me.Invoke("PaymentServices_GiftCertificates_UpdateCertificate", New Object() {token, gc})
            token = CType(results(1),AuthenticationToken)
            ' Replaces the caller's reference with the certificate from the reply; other
            ' references the caller still holds to the old instance will not see the service's
            ' changes. It is slot 2 because gc is the second ByRef parameter.
            gc = CType(results(2),GiftCertificate)
            ' The Boolean outcome is slot 0, as in every operation here.
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' gc is taken ByVal here; the updated certificate is delivered only by the End method.
        ''' </summary>
        Public Function BeginPaymentServices_GiftCertificates_UpdateCertificate(ByVal token As AuthenticationToken, ByVal gc As GiftCertificate, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("PaymentServices_GiftCertificates_UpdateCertificate", New Object() {token, gc}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Both token and gc are ByRef, so both caller variables are overwritten when the call
        ''' completes, whether or not the caller wants them.
        ''' </summary>
        Public Function EndPaymentServices_GiftCertificates_UpdateCertificate(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken, ByRef gc As GiftCertificate) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            ' Same slot order as the blocking method: token first, then the certificate.
            gc = CType(results(2),GiftCertificate)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' The amount travels as an element next to the certificate ID inside the wrapper element.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/PaymentSe"& _
            "rvices_GiftCertificates_UpdateAmountUsed", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function PaymentServices_GiftCertificates_UpdateAmountUsed(ByRef token As AuthenticationToken, ByVal certificateID As String, ByVal amount As Decimal) As Boolean
            ' amount is a Decimal and is sent as an XML decimal value, so no binary floating-point
            ' rounding is added on the client; 12.35 goes out as exactly 12.35.
            Dim results() As Object = Me.Invoke("PaymentServices_GiftCertificates_UpdateAmountUsed", New Object() {token, certificateID, amount})
            ' Only token is ByRef, so the result array has two slots and nothing about the
            ' certificate comes back.
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Same three values in the same order as the blocking call, followed by the callback and
        ''' state used for completion.
        ''' </summary>
        Public Function BeginPaymentServices_GiftCertificates_UpdateAmountUsed(ByVal token As AuthenticationToken, ByVal certificateID As String, ByVal amount As Decimal, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("PaymentServices_GiftCertificates_UpdateAmountUsed", New Object() {token, certificateID, amount}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Returns only the Boolean and the refreshed token, matching the two-slot layout of the
        ''' blocking call.
        ''' </summary>
        Public Function EndPaymentServices_GiftCertificates_UpdateAmountUsed(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' The whole order goes up and a processed order comes back, so the request and response
        ''' sizes scale with the order's content.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/PaymentSe"& _
            "rvices_GiftCertificates_GenerateGiftCertificatesForOrder", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function PaymentServices_GiftCertificates_GenerateGiftCertificatesForOrder(ByRef token As AuthenticationToken, ByRef o As Order) As Boolean
            ' Serializes the entire Order graph that its public members reach into the request
            ' body.
            Dim results() As Object = Me.Invoke("PaymentServices_GiftCertificates_GenerateGiftCertificatesForOrder", New Object() {token, o})
            token = CType(results(1),AuthenticationToken)
            ' The order returned by the service replaces the caller's reference in slot 2, so
            ' anything the service added to the order is visible only through this new object.
            o = CType(results(2),Order)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' The order is sent as it stands when Begin is called; later edits to the local object are
        ''' not sent.
        ''' </summary>
        Public Function BeginPaymentServices_GiftCertificates_GenerateGiftCertificatesForOrder(ByVal token As AuthenticationToken, ByVal o As Order, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("PaymentServices_GiftCertificates_GenerateGiftCertificatesForOrder", New Object() {token, o}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Overwrites both token and o, so the caller's order variable points at the service's
        ''' version after completion.
        ''' </summary>
        Public Function EndPaymentServices_GiftCertificates_GenerateGiftCertificatesForOrder(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken, ByRef o As Order) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            ' Slot 2 again follows token, matching the parameter order of this End method's ByRef
            ' arguments.
            o = CType(results(2),Order)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Reporting operation that takes a date range and answers with tabular data.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/Reporting"& _
            "Services_GetTopCustomers", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ReportingServices_GetTopCustomers(ByRef token As AuthenticationToken, ByVal startDate As Date, ByVal endDate As Date) As System.Data.DataSet
            ' Both Date values are sent as XML dateTime elements; whether the bounds are inclusive
            ' and how the time of day is used is decided by the service.
            Dim results() As Object = Me.Invoke("ReportingServices_GetTopCustomers", New Object() {token, startDate, endDate})
            token = CType(results(1),AuthenticationToken)
            ' The DataSet comes back as schema plus rows and is rebuilt on the client, so its
            ' tables and column names depend entirely on what the service sends.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' The dates are captured into the argument array at call time, so changing the caller's
        ''' variables afterwards does not change the request.
        ''' </summary>
        Public Function BeginReportingServices_GetTopCustomers(ByVal token As AuthenticationToken, ByVal startDate As Date, ByVal endDate As Date, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("ReportingServices_GetTopCustomers", New Object() {token, startDate, endDate}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Yields the rebuilt DataSet and the refreshed token once the response is in.
        ''' </summary>
        Public Function EndReportingServices_GetTopCustomers(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As System.Data.DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Same date-range shape as the customer report, under a different operation name.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/Reporting"& _
            "Services_GetTopProducts", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ReportingServices_GetTopProducts(ByRef token As AuthenticationToken, ByVal startDate As Date, ByVal endDate As Date) As System.Data.DataSet
            ' The argument order start then end must stay aligned with the parameter names;
            ' swapping the entries would send each date under the other element name.
            Dim results() As Object = Me.Invoke("ReportingServices_GetTopProducts", New Object() {token, startDate, endDate})
            token = CType(results(1),AuthenticationToken)
            ' As with the customer report, the DataSet's layout is defined by the service's
            ' response.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Starts the product report without waiting; completion is collected with the matching End
        ''' method.
        ''' </summary>
        Public Function BeginReportingServices_GetTopProducts(ByVal token As AuthenticationToken, ByVal startDate As Date, ByVal endDate As Date, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("ReportingServices_GetTopProducts", New Object() {token, startDate, endDate}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Must receive the IAsyncResult from the product-report Begin call, since EndInvoke
        ''' unpacks the reply by that call's method metadata.
        ''' </summary>
        Public Function EndReportingServices_GetTopProducts(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As System.Data.DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Operation whose only argument is the token.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/Security"& _
            "Services_GetAllRoles", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SecurityServices_GetAllRoles(ByRef token As AuthenticationToken) As System.Data.DataSet
            ' The request wrapper holds a single token element, and the reply has two slots: the
            ' DataSet and the token.
            Dim results() As Object = Me.Invoke("SecurityServices_GetAllRoles", New Object() {token})
            token = CType(results(1),AuthenticationToken)
            ' The role list comes back as a DataSet whose shape is set by the service.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Only the token, callback and state are needed to start the role listing.
        ''' </summary>
        Public Function BeginSecurityServices_GetAllRoles(ByVal token As AuthenticationToken, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("SecurityServices_GetAllRoles", New Object() {token}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Collects the role DataSet and writes the refreshed token back through the ByRef
        ''' parameter.
        ''' </summary>
        Public Function EndSecurityServices_GetAllRoles(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As System.Data.DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Checks a single role by name.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/Security"& _
            "Services_RoleExists", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SecurityServices_RoleExists(ByRef token As AuthenticationToken, ByVal roleName As String) As Boolean
            ' roleName is sent as given; case handling, and what the service does with Nothing or
            ' an empty name, depend on the service.
            Dim results() As Object = Me.Invoke("SecurityServices_RoleExists", New Object() {token, roleName})
            token = CType(results(1),AuthenticationToken)
            ' The Boolean reports the service's answer to the existence check.
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Starts the existence check in the background.
        ''' </summary>
        Public Function BeginSecurityServices_RoleExists(ByVal token As AuthenticationToken, ByVal roleName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("SecurityServices_RoleExists", New Object() {token, roleName}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Returns the existence answer after the background request completes.
        ''' </summary>
        Public Function EndSecurityServices_RoleExists(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Creates a role by name.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/Security"& _
            "Services_CreateRole", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SecurityServices_CreateRole(ByRef token As AuthenticationToken, ByVal roleName As String) As Boolean
            ' Same two-argument layout as the existence check; only the operation name differs, so
            ' that string alone selects what the service does.
            Dim results() As Object = Me.Invoke("SecurityServices_CreateRole", New Object() {token, roleName})
            token = CType(results(1),AuthenticationToken)
            ' The Boolean is the service's report of the creation; what it returns for an existing
            ' role name is decided by the service.
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Starts role creation without waiting.
        ''' </summary>
        Public Function BeginSecurityServices_CreateRole(ByVal token As AuthenticationToken, ByVal roleName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("SecurityServices_CreateRole", New Object() {token, roleName}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Finishes role creation; a fault during the request is raised here.
        ''' </summary>
        Public Function EndSecurityServices_CreateRole(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Deletes a role by name.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/Security"& _
            "Services_DeleteRole", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SecurityServices_DeleteRole(ByRef token As AuthenticationToken, ByVal roleName As String) As Boolean
            ' The operation name selects deletion; the arguments are identical in form to
            ' creation.
            Dim results() As Object = Me.Invoke("SecurityServices_DeleteRole", New Object() {token, roleName})
            token = CType(results(1),AuthenticationToken)
            ' The meaning of the returned flag for a missing role is decided by the service.
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Starts role deletion without waiting.
        ''' </summary>
        Public Function BeginSecurityServices_DeleteRole(ByVal token As AuthenticationToken, ByVal roleName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("SecurityServices_DeleteRole", New Object() {token, roleName}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Finishes role deletion and refreshes the token.
        ''' </summary>
        Public Function EndSecurityServices_DeleteRole(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Adds one user to one role.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/Security"& _
            "Services_AddUserToRole", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SecurityServices_AddUserToRole(ByRef token As AuthenticationToken, ByVal userName As String, ByVal roleName As String) As Boolean
            ' userName precedes roleName in both the signature and the array; reordering one
            ' without the other would send each value under the other element name.
            Dim results() As Object = Me.Invoke("SecurityServices_AddUserToRole", New Object() {token, userName, roleName})
            token = CType(results(1),AuthenticationToken)
            ' Returns the service's success flag for the membership change.
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Starts the single membership change without waiting.
        ''' </summary>
        Public Function BeginSecurityServices_AddUserToRole(ByVal token As AuthenticationToken, ByVal userName As String, ByVal roleName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("SecurityServices_AddUserToRole", New Object() {token, userName, roleName}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Completes it and hands back the refreshed token.
        ''' </summary>
        Public Function EndSecurityServices_AddUserToRole(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Adds one user to several roles in one round trip.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/Security"& _
            "Services_AddUserToRoles", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SecurityServices_AddUserToRoles(ByRef token As AuthenticationToken, ByVal userName As String, ByVal roleNames() As String) As Boolean
            ' roleNames is serialized as a list of string elements; an empty array sends an empty
            ' list, so no roles are named.
            Dim results() As Object = Me.Invoke("SecurityServices_AddUserToRoles", New Object() {token, userName, roleNames})
            token = CType(results(1),AuthenticationToken)
            ' A single Boolean covers the whole batch, so a partial outcome cannot be told apart
            ' from this result alone.
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' The array reference is placed into the argument array; it is read when the request is
        ''' serialized.
        ''' </summary>
        Public Function BeginSecurityServices_AddUserToRoles(ByVal token As AuthenticationToken, ByVal userName As String, ByVal roleNames() As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("SecurityServices_AddUserToRoles", New Object() {token, userName, roleNames}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Returns the batch flag and the refreshed token.
        ''' </summary>
        Public Function EndSecurityServices_AddUserToRoles(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Adds several users to one role.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/Security"& _
            "Services_AddUsersToRole", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SecurityServices_AddUsersToRole(ByRef token As AuthenticationToken, ByVal userNames() As String, ByVal roleName As String) As Boolean
            ' userNames comes first and roleName second, matching the parameter names the wrapper
            ' elements use.
            Dim results() As Object = Me.Invoke("SecurityServices_AddUsersToRole", New Object() {token, userNames, roleName})
            token = CType(results(1),AuthenticationToken)
            ' One flag for the whole batch of users.
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Starts the batch addition without waiting.
        ''' </summary>
        Public Function BeginSecurityServices_AddUsersToRole(ByVal token As AuthenticationToken, ByVal userNames() As String, ByVal roleName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("SecurityServices_AddUsersToRole", New Object() {token, userNames, roleName}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Completes the batch addition.
        ''' </summary>
        Public Function EndSecurityServices_AddUsersToRole(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Adds every listed user to every listed role in one request.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/Security"& _
            "Services_AddUsersToRoles", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SecurityServices_AddUsersToRoles(ByRef token As AuthenticationToken, ByVal userNames() As String, ByVal roleNames() As String) As Boolean
            ' Both arrays are sent as string lists. With two users and three roles, the request
            ' names five values, and the service decides how the six pairs are applied.
            Dim results() As Object = Me.Invoke("SecurityServices_AddUsersToRoles", New Object() {token, userNames, roleNames})
            token = CType(results(1),AuthenticationToken)
            ' One flag reports the outcome for the entire cross product.
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Starts the combined addition without waiting.
        ''' </summary>
        Public Function BeginSecurityServices_AddUsersToRoles(ByVal token As AuthenticationToken, ByVal userNames() As String, ByVal roleNames() As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("SecurityServices_AddUsersToRoles", New Object() {token, userNames, roleNames}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Completes the combined addition and refreshes the token.
        ''' </summary>
        Public Function EndSecurityServices_AddUsersToRoles(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Removes one user from one role.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/Security"& _
            "Services_RemoveUserFromRole", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SecurityServices_RemoveUserFromRole(ByRef token As AuthenticationToken, ByVal userName As String, ByVal roleName As String) As Boolean
            ' Same argument order as the single add operation, user before role.
            Dim results() As Object = Me.Invoke("SecurityServices_RemoveUserFromRole", New Object() {token, userName, roleName})
            token = CType(results(1),AuthenticationToken)
            ' The service's flag for the removal.
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Starts the single removal without waiting.
        ''' </summary>
        Public Function BeginSecurityServices_RemoveUserFromRole(ByVal token As AuthenticationToken, ByVal userName As String, ByVal roleName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("SecurityServices_RemoveUserFromRole", New Object() {token, userName, roleName}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Completes the single removal.
        ''' </summary>
        Public Function EndSecurityServices_RemoveUserFromRole(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Removes one user from several roles.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/Security"& _
            "Services_RemoveUserFromRoles", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SecurityServices_RemoveUserFromRoles(ByRef token As AuthenticationToken, ByVal userName As String, ByVal roleNames() As String) As Boolean
            ' roleNames travels as a string list; an empty array names no roles.
            Dim results() As Object = Me.Invoke("SecurityServices_RemoveUserFromRoles", New Object() {token, userName, roleNames})
            token = CType(results(1),AuthenticationToken)
            ' A single flag covers all listed roles.
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Starts the multi-role removal without waiting.
        ''' </summary>
        Public Function BeginSecurityServices_RemoveUserFromRoles(ByVal token As AuthenticationToken, ByVal userName As String, ByVal roleNames() As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("SecurityServices_RemoveUserFromRoles", New Object() {token, userName, roleNames}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Completes the multi-role removal and refreshes the token.
        ''' </summary>
        Public Function EndSecurityServices_RemoveUserFromRoles(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1),AuthenticationToken)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Removes several users from one role, with the same wrapped literal binding as the other
        ''' operations.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/Security"& _
            "Services_RemoveUsersFromRole", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SecurityServices_RemoveUsersFromRole(ByRef token As AuthenticationToken, ByVal userNames() As String, ByVal roleName As String) As Boolean
            ' userNames comes first and roleName second, matching the parameter order.
            Dim results() As Object = Me.Invoke("SecurityServices_RemoveUsersFromRole", New Object() {token, userNames, roleName})
            ' The refreshed token is written back before the flag is returned, as in every
            ' blocking call here.
            token = CType(results(1),AuthenticationToken)
            ' One flag covers the whole list of users.
            Return CType(results(0),Boolean)
        End Function
        
    End Class
    
End Namespace
