' Client-side SOAP calls for a remote order and shipping service, covering permission checks,
' shipping-method lookups and package handling. The class inherits SoapHttpClientProtocol, so each
' call is sent as a document/literal wrapped SOAP request. Every operation has a blocking method,
' and most also have a Begin/End pair. The blocking method and the End method unpack the same
' results array: slot 0 holds the return value, and later slots hold the ByRef arguments in
' declaration order. Each request carries an AuthenticationToken and then replaces the caller's
' token with the one the server sends back, so callers should keep passing the latest token; ByRef
' Order and Package arguments are replaced the same way.
Imports System
Imports System.ComponentModel
Imports System.Data
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace BVC2004Services2

    Partial Public Class WebServices2
        Inherits SoapHttpClientProtocol

        ''' <summary>
        ''' The SOAP action and both namespaces in this attribute must match the service description
        ''' exactly. With Literal use and Wrapped style, the arguments go out as child elements of
        ''' one element named after the operation, and each child is named after its parameter.
        ''' Renaming a parameter therefore changes the XML the server receives.
        ''' </summary>
        <SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/Secu" & _
            "rityServices_RoleHasPermission", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Wrapped)> _
        Public Function SecurityServices_RoleHasPermission(ByRef token As AuthenticationToken, ByVal roleName As String, ByVal permission As RolePermission) As Boolean
            ' Invoke finds this method's SOAP metadata by the name string, so the string must
            ' equal the method's own name. The object array must list the arguments in parameter
            ' order, because the serializer maps them to elements by position.
            Dim results() As Object = Me.Invoke("SecurityServices_RoleHasPermission", New Object() {token, roleName, permission})
            ' The token is in slot 1, not slot 0, because slot 0 holds the return value and the
            ' out values follow in parameter order. If Invoke throws, for example on a SOAP fault,
            ' this line never runs and the caller keeps its old token.
            token = CType(results(1), AuthenticationToken)
            ' If slot 0 were Nothing, CType would turn it into False, which cannot be told apart
            ' from a real denial.
            Return CType(results(0), Boolean)
        End Function

        ''' <summary>
        ''' Starts the same request without blocking. The token is ByVal here because nothing can
        ''' update it until the reply arrives, so only the End method takes the token ByRef.
        ''' </summary>
        Public Function BeginSecurityServices_RoleHasPermission(ByVal token As AuthenticationToken, ByVal roleName As String, ByVal permission As RolePermission, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("SecurityServices_RoleHasPermission", New Object() {token, roleName, permission}, callback, asyncState)
        End Function

        ''' <summary>
        ''' Must receive the IAsyncResult from the matching Begin call. EndInvoke waits for the
        ''' reply if it has not arrived yet and rethrows any error raised by the request.
        ''' </summary>
        Public Function EndSecurityServices_RoleHasPermission(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
            ' The results array has the same layout as in the blocking call, so these slot indexes
            ' must stay in step with those in SecurityServices_RoleHasPermission.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1), AuthenticationToken)
            Return CType(results(0), Boolean)
        End Function

        ''' <summary>
        ''' Lists the permissions held by a named user. Only the user name and the token are sent.
        ''' </summary>
        <SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/Secu" & _
            "rityServices_GetPermissionsForUser", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Wrapped)> _
        Public Function SecurityServices_GetPermissionsForUser(ByRef token As AuthenticationToken, ByVal userName As String) As RolePermission()
            ' Two arguments are sent, and the reply fills the return slot and the token slot.
            Dim results() As Object = Me.Invoke("SecurityServices_GetPermissionsForUser", New Object() {token, userName})
            token = CType(results(1), AuthenticationToken)
            ' CType leaves a Nothing result as Nothing instead of making an empty array, so
            ' callers should check for Nothing before looping.
            Return CType(results(0), RolePermission())
        End Function

        ''' <summary>
        ''' The argument array must list the same items in the same order as the blocking call, or
        ''' the request XML will not match the operation.
        ''' </summary>
        Public Function BeginSecurityServices_GetPermissionsForUser(ByVal token As AuthenticationToken, ByVal userName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("SecurityServices_GetPermissionsForUser", New Object() {token, userName}, callback, asyncState)
        End Function

        ''' <summary>
        ''' The token comes back through this method only; the value given to the Begin call is not
        ''' updated.
        ''' </summary>
        Public Function EndSecurityServices_GetPermissionsForUser(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As RolePermission()
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1), AuthenticationToken)
            Return CType(results(0), RolePermission())
        End Function

        ''' <summary>
        ''' Returns shipping methods as an untyped DataSet rather than typed objects. The server
        ''' sets the table and column layout, so reading it requires the names the server uses.
        ''' </summary>
        <SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/Ship" & _
            "pingServices_GetAllShippingMethods", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Wrapped)> _
        Public Function ShippingServices_GetAllShippingMethods(ByRef token As AuthenticationToken) As DataSet
            ' The token is the only argument, so the reply holds just the DataSet in slot 0 and
            ' the refreshed token in slot 1.
            Dim results() As Object = Me.Invoke("ShippingServices_GetAllShippingMethods", New Object() {token})
            token = CType(results(1), AuthenticationToken)
            ' CType does not check the table layout; it only confirms the object is a DataSet or
            ' Nothing.
            Return CType(results(0), DataSet)
        End Function

        ''' <summary>
        ''' The asynchronous form sends only the token, matching the blocking call.
        ''' </summary>
        Public Function BeginShippingServices_GetAllShippingMethods(ByVal token As AuthenticationToken, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("ShippingServices_GetAllShippingMethods", New Object() {token}, callback, asyncState)
        End Function

        ''' <summary>
        ''' Returns the same DataSet shape as the blocking call and updates the caller's token.
        ''' </summary>
        Public Function EndShippingServices_GetAllShippingMethods(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1), AuthenticationToken)
            Return CType(results(0), DataSet)
        End Function

        ''' <summary>
        ''' Narrows the method list to one country code. The code string is sent exactly as given,
        ''' with no trimming or case change on this side.
        ''' </summary>
        <SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/Ship" & _
            "pingServices_GetAllShippingMethodsByCountry", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Wrapped)> _
        Public Function ShippingServices_GetAllShippingMethodsByCountry(ByRef token As AuthenticationToken, ByVal countryCode As String) As DataSet
            ' The country code follows the token in the array, in the same order as the
            ' parameters.
            Dim results() As Object = Me.Invoke("ShippingServices_GetAllShippingMethodsByCountry", New Object() {token, countryCode})
            token = CType(results(1), AuthenticationToken)
            Return CType(results(0), DataSet)
        End Function

        Public Function BeginShippingServices_GetAllShippingMethodsByCountry(ByVal token As AuthenticationToken, ByVal countryCode As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("ShippingServices_GetAllShippingMethodsByCountry", New Object() {token, countryCode}, callback, asyncState)
        End Function

        Public Function EndShippingServices_GetAllShippingMethodsByCountry(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1), AuthenticationToken)
            Return CType(results(0), DataSet)
        End Function

        ''' <summary>
        ''' No filtering happens on this side. The DataSet is returned exactly as the server built
        ''' it for the country code and regionID.
        ''' </summary>
        <SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/Ship" & _
            "pingServices_GetAllShippingMethodsByCountryAndRegion", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Wrapped)> _
        Public Function ShippingServices_GetAllShippingMethodsByCountryAndRegion(ByRef token As AuthenticationToken, ByVal countryCode As String, ByVal regionID As Integer) As DataSet
            ' regionID is an Integer, so it is always sent as a number, never as text.
            Dim results() As Object = Me.Invoke("ShippingServices_GetAllShippingMethodsByCountryAndRegion", New Object() {token, countryCode, regionID})
            token = CType(results(1), AuthenticationToken)
            Return CType(results(0), DataSet)
        End Function

        ''' <summary>
        ''' The three request arguments keep the order token, countryCode, regionID, matching the
        ''' blocking call.
        ''' </summary>
        Public Function BeginShippingServices_GetAllShippingMethodsByCountryAndRegion(ByVal token As AuthenticationToken, ByVal countryCode As String, ByVal regionID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("ShippingServices_GetAllShippingMethodsByCountryAndRegion", New Object() {token, countryCode, regionID}, callback, asyncState)
        End Function

        ''' <summary>
        ''' Only the token is an out value here, because the country code and region travel one way.
        ''' </summary>
        Public Function EndShippingServices_GetAllShippingMethodsByCountryAndRegion(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1), AuthenticationToken)
            Return CType(results(0), DataSet)
        End Function

        ''' <summary>
        ''' The Order is ByRef because the server sends its copy back in the response. After the
        ''' call, the caller's variable points at that deserialized Order rather than the object
        ''' passed in, so other references to the original object do not see any changes.
        ''' </summary>
        <SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/Ship" & _
            "pingServices_GetAvailableShippingMethodsForOrder", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Wrapped)> _
        Public Function ShippingServices_GetAvailableShippingMethodsForOrder(ByRef token As AuthenticationToken, ByRef o As Order) As AvailableShippingMethod()
            ' Both the token and the order are out values, so the reply has three slots: result,
            ' token and order.
            Dim results() As Object = Me.Invoke("ShippingServices_GetAvailableShippingMethodsForOrder", New Object() {token, o})
            token = CType(results(1), AuthenticationToken)
            ' The order is in slot 2 because o is declared after token. Reordering the parameters
            ' would require renumbering these slots.
            o = CType(results(2), Order)
            ' The result is the array of methods that can apply to this order; a Nothing result
            ' stays Nothing after CType.
            Return CType(results(0), AvailableShippingMethod())
        End Function

        ''' <summary>
        ''' Unlike the blocking form, o is ByVal here, so any change to the order reaches the caller
        ''' only through the End method.
        ''' </summary>
        Public Function BeginShippingServices_GetAvailableShippingMethodsForOrder(ByVal token As AuthenticationToken, ByVal o As Order, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("ShippingServices_GetAvailableShippingMethodsForOrder", New Object() {token, o}, callback, asyncState)
        End Function

        ''' <summary>
        ''' Receives both the refreshed token and the server's copy of the order; the order passed
        ''' to Begin is not updated.
        ''' </summary>
        Public Function EndShippingServices_GetAvailableShippingMethodsForOrder(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken, ByRef o As Order) As AvailableShippingMethod()
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1), AuthenticationToken)
            ' Same slot as in the blocking call: the order is in slot 2, after the token in slot
            ' 1.
            o = CType(results(2), Order)
            Return CType(results(0), AvailableShippingMethod())
        End Function

        ''' <summary>
        ''' Takes an order and one available method, such as an element of the array returned by
        ''' ShippingServices_GetAvailableShippingMethodsForOrder, and reports success as a Boolean.
        ''' All three object arguments are ByRef and come back as the server's copies.
        ''' </summary>
        <SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/Ship" & _
            "pingServices_ApplyAvailableShippingMethodToOrder", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Wrapped)> _
        Public Function ShippingServices_ApplyAvailableShippingMethodToOrder(ByRef token As AuthenticationToken, ByRef o As Order, ByRef am As AvailableShippingMethod) As Boolean
            ' Four slots come back: 0 is the Boolean, 1 the token, 2 the order and 3 the shipping
            ' method, matching the three ByRef parameters in declaration order.
            Dim results() As Object = Me.Invoke("ShippingServices_ApplyAvailableShippingMethodToOrder", New Object() {token, o, am})
            token = CType(results(1), AuthenticationToken)
            o = CType(results(2), Order)
            ' am is replaced as well, so a reference to the method held elsewhere, for example in
            ' the array it came from, is no longer the same object after the call.
            am = CType(results(3), AvailableShippingMethod)
            ' A Nothing in slot 0 would read as False here, the same as a reported failure.
            Return CType(results(0), Boolean)
        End Function

        ''' <summary>
        ''' All three objects are ByVal in the Begin form; they are only replaced when the matching
        ''' End method runs.
        ''' </summary>
        Public Function BeginShippingServices_ApplyAvailableShippingMethodToOrder(ByVal token As AuthenticationToken, ByVal o As Order, ByVal am As AvailableShippingMethod, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("ShippingServices_ApplyAvailableShippingMethodToOrder", New Object() {token, o, am}, callback, asyncState)
        End Function

        ''' <summary>
        ''' Unpacks the same four slots as the blocking call, so both methods must change together
        ''' if the operation's parameters change.
        ''' </summary>
        Public Function EndShippingServices_ApplyAvailableShippingMethodToOrder(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken, ByRef o As Order, ByRef am As AvailableShippingMethod) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1), AuthenticationToken)
            o = CType(results(2), Order)
            am = CType(results(3), AvailableShippingMethod)
            Return CType(results(0), Boolean)
        End Function

        ''' <summary>
        ''' Asks the server for the display name of a ShippingMethodType value. Enums are written by
        ''' member name, so an integer cast to ShippingMethodType that matches no member makes
        ''' serialization fail before the request is sent.
        ''' </summary>
        <SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/Ship" & _
            "pingServices_GetShippingMethodTypeName", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Wrapped)> _
        Public Function ShippingServices_GetShippingMethodTypeName(ByRef token As AuthenticationToken, ByVal s As ShippingMethodType) As String
            ' The enum value follows the token in the argument array.
            Dim results() As Object = Me.Invoke("ShippingServices_GetShippingMethodTypeName", New Object() {token, s})
            token = CType(results(1), AuthenticationToken)
            ' A Nothing result stays Nothing after CType to String; it does not become an empty
            ' string.
            Return CType(results(0), String)
        End Function

        ''' <summary>
        ''' Sends the same token and enum pair as the blocking call.
        ''' </summary>
        Public Function BeginShippingServices_GetShippingMethodTypeName(ByVal token As AuthenticationToken, ByVal s As ShippingMethodType, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("ShippingServices_GetShippingMethodTypeName", New Object() {token, s}, callback, asyncState)
        End Function

        ''' <summary>
        ''' The token from the reply replaces the caller's token, as in the blocking form.
        ''' </summary>
        Public Function EndShippingServices_GetShippingMethodTypeName(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1), AuthenticationToken)
            Return CType(results(0), String)
        End Function

        ''' <summary>
        ''' Fetches one Package by its integer ID. No package is sent, so apart from the token
        ''' nothing on the caller's side changes.
        ''' </summary>
        <SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/Ship" & _
            "pingServices_Packages_GetPackageByID", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Wrapped)> _
        Public Function ShippingServices_Packages_GetPackageByID(ByRef token As AuthenticationToken, ByVal packageID As Integer) As Package
            ' The ID travels as a plain Integer after the token.
            Dim results() As Object = Me.Invoke("ShippingServices_Packages_GetPackageByID", New Object() {token, packageID})
            token = CType(results(1), AuthenticationToken)
            ' CType yields Nothing if the reply carries no package, so callers should test the
            ' result before using it.
            Return CType(results(0), Package)
        End Function

        ''' <summary>
        ''' Sends only the token and the ID; the package arrives through the End method.
        ''' </summary>
        Public Function BeginShippingServices_Packages_GetPackageByID(ByVal token As AuthenticationToken, ByVal packageID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("ShippingServices_Packages_GetPackageByID", New Object() {token, packageID}, callback, asyncState)
        End Function

        ''' <summary>
        ''' Same two-slot layout as the blocking call: package in slot 0, token in slot 1.
        ''' </summary>
        Public Function EndShippingServices_Packages_GetPackageByID(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Package
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1), AuthenticationToken)
            Return CType(results(0), Package)
        End Function

        ''' <summary>
        ''' Returns Object() rather than a typed array, so each element has whatever type the
        ''' serializer mapped from the response and the caller must cast it.
        ''' </summary>
        <SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/Ship" & _
            "pingServices_Packages_GetItemsForPackage", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Wrapped)> _
        Public Function ShippingServices_Packages_GetItemsForPackage(ByRef token As AuthenticationToken, ByVal packageID As Integer) As Object()
            ' The request has the same shape as ShippingServices_Packages_GetPackageByID: the
            ' token and one package ID.
            Dim results() As Object = Me.Invoke("ShippingServices_Packages_GetItemsForPackage", New Object() {token, packageID})
            token = CType(results(1), AuthenticationToken)
            ' The cast confirms only that the result is an object array; it does not check the
            ' element types.
            Return CType(results(0), Object())
        End Function

        ''' <summary>
        ''' Uses the same argument order as the blocking call, so the server sees an identical
        ''' request.
        ''' </summary>
        Public Function BeginShippingServices_Packages_GetItemsForPackage(ByVal token As AuthenticationToken, ByVal packageID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("ShippingServices_Packages_GetItemsForPackage", New Object() {token, packageID}, callback, asyncState)
        End Function

        ''' <summary>
        ''' The element types are not checked here either; callers cast each item as in the blocking
        ''' form.
        ''' </summary>
        Public Function EndShippingServices_Packages_GetItemsForPackage(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Object()
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1), AuthenticationToken)
            Return CType(results(0), Object())
        End Function

        ''' <summary>
        ''' Attaches a package to the order identified by orderID. The order is sent only as a
        ''' number, while the Package is sent whole and returned, so any values the server sets on
        ''' it appear on p afterwards.
        ''' </summary>
        <SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/Ship" & _
            "pingServices_Packages_AddPackageToOrder", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Wrapped)> _
        Public Function ShippingServices_Packages_AddPackageToOrder(ByRef token As AuthenticationToken, ByVal orderID As Integer, ByRef p As Package) As Boolean
            ' orderID is sent but not returned, so only the token and p occupy out slots.
            Dim results() As Object = Me.Invoke("ShippingServices_Packages_AddPackageToOrder", New Object() {token, orderID, p})
            token = CType(results(1), AuthenticationToken)
            ' p is in slot 2 even though it is the third parameter, because orderID is not an out
            ' value and takes no slot.
            p = CType(results(2), Package)
            Return CType(results(0), Boolean)
        End Function

        ''' <summary>
        ''' p is ByVal in the Begin form; the server's copy reaches the caller only through the End
        ''' method.
        ''' </summary>
        Public Function BeginShippingServices_Packages_AddPackageToOrder(ByVal token As AuthenticationToken, ByVal orderID As Integer, ByVal p As Package, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("ShippingServices_Packages_AddPackageToOrder", New Object() {token, orderID, p}, callback, asyncState)
        End Function

        ''' <summary>
        ''' The End method repeats the slot layout of the blocking call: Boolean in slot 0, token in
        ''' slot 1, package in slot 2.
        ''' </summary>
        Public Function EndShippingServices_Packages_AddPackageToOrder(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken, ByRef p As Package) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1), AuthenticationToken)
            p = CType(results(2), Package)
            Return CType(results(0), Boolean)
        End Function

        ''' <summary>
        ''' Has the same argument shape as ShippingServices_Packages_AddPackageToOrder: an order
        ''' number plus the whole package, with p replaced by the server's copy on return.
        ''' </summary>
        <SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/Ship" & _
            "pingServices_Packages_RemovePackageFromOrder", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Wrapped)> _
        Public Function ShippingServices_Packages_RemovePackageFromOrder(ByRef token As AuthenticationToken, ByVal orderID As Integer, ByRef p As Package) As Boolean
            ' The request sends the token, the order number and the package, in parameter order.
            Dim results() As Object = Me.Invoke("ShippingServices_Packages_RemovePackageFromOrder", New Object() {token, orderID, p})
            token = CType(results(1), AuthenticationToken)
            p = CType(results(2), Package)
            Return CType(results(0), Boolean)
        End Function

        ''' <summary>
        ''' As with adding a package, the order number and package are sent ByVal and not updated
        ''' until the End call.
        ''' </summary>
        Public Function BeginShippingServices_Packages_RemovePackageFromOrder(ByVal token As AuthenticationToken, ByVal orderID As Integer, ByVal p As Package, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("ShippingServices_Packages_RemovePackageFromOrder", New Object() {token, orderID, p}, callback, asyncState)
        End Function

        ''' <summary>
        ''' Slot 2 holds the package because orderID takes no out slot.
        ''' </summary>
        Public Function EndShippingServices_Packages_RemovePackageFromOrder(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken, ByRef p As Package) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1), AuthenticationToken)
            p = CType(results(2), Package)
            Return CType(results(0), Boolean)
        End Function

        ''' <summary>
        ''' Sends the full package to be updated. The Boolean reports the outcome, and p comes back
        ''' as returned in the response.
        ''' </summary>
        <SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/Ship" & _
            "pingServices_Packages_Update", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Wrapped)> _
        Public Function ShippingServices_Packages_Update(ByRef token As AuthenticationToken, ByRef p As Package) As Boolean
            ' Only the token and the package are sent; the package carries its own identity.
            Dim results() As Object = Me.Invoke("ShippingServices_Packages_Update", New Object() {token, p})
            token = CType(results(1), AuthenticationToken)
            p = CType(results(2), Package)
            Return CType(results(0), Boolean)
        End Function

        ''' <summary>
        ''' The package given here is not updated by the Begin call itself.
        ''' </summary>
        Public Function BeginShippingServices_Packages_Update(ByVal token As AuthenticationToken, ByVal p As Package, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("ShippingServices_Packages_Update", New Object() {token, p}, callback, asyncState)
        End Function

        ''' <summary>
        ''' The returned package replaces the caller's variable, so code that kept the object passed
        ''' to Begin still sees the old values.
        ''' </summary>
        Public Function EndShippingServices_Packages_Update(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken, ByRef p As Package) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1), AuthenticationToken)
            p = CType(results(2), Package)
            Return CType(results(0), Boolean)
        End Function

        ''' <summary>
        ''' Deletes by package ID only, so unlike the update and remove calls, no Package object is
        ''' sent or returned.
        ''' </summary>
        <SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/Ship" & _
            "pingServices_Packages_Delete", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Wrapped)> _
        Public Function ShippingServices_Packages_Delete(ByRef token As AuthenticationToken, ByVal packageID As Integer) As Boolean
            ' With just an ID sent, the only out value besides the result is the token.
            Dim results() As Object = Me.Invoke("ShippingServices_Packages_Delete", New Object() {token, packageID})
            token = CType(results(1), AuthenticationToken)
            ' A Nothing in slot 0 would read as False, the same as a reported failure.
            Return CType(results(0), Boolean)
        End Function

        ''' <summary>
        ''' The Begin form sends the same token and package ID pair.
        ''' </summary>
        Public Function BeginShippingServices_Packages_Delete(ByVal token As AuthenticationToken, ByVal packageID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("ShippingServices_Packages_Delete", New Object() {token, packageID}, callback, asyncState)
        End Function

        ''' <summary>
        ''' The token from the reply replaces the caller's token even though the package is gone.
        ''' </summary>
        Public Function EndShippingServices_Packages_Delete(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1), AuthenticationToken)
            Return CType(results(0), Boolean)
        End Function

        ''' <summary>
        ''' This is a Sub, not a Function: the operation has no return value, so the reply holds
        ''' only the out values and every index is one lower than in the other calls.
        ''' </summary>
        <SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/Ship" & _
            "pingServices_Packages_TotalPackageDimensions", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Wrapped)> _
        Public Sub ShippingServices_Packages_TotalPackageDimensions(ByRef token As AuthenticationToken, ByRef p As Package)
            ' The request sends the token and the whole package; any result arrives only through
            ' the updated package.
            Dim results() As Object = Me.Invoke("ShippingServices_Packages_TotalPackageDimensions", New Object() {token, p})
            ' Slot 0 is the token here, not a return value. Reading slot 1 as the other methods do
            ' would pass a Package to the AuthenticationToken cast and throw an
            ' InvalidCastException.
            token = CType(results(0), AuthenticationToken)
            ' This method produces its result only through p, because there is no return value.
            p = CType(results(1), Package)
        End Sub

        ''' <summary>
        ''' The Begin form is still a Function, because it must return the IAsyncResult even though
        ''' the operation has no result.
        ''' </summary>
        Public Function BeginShippingServices_Packages_TotalPackageDimensions(ByVal token As AuthenticationToken, ByVal p As Package, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("ShippingServices_Packages_TotalPackageDimensions", New Object() {token, p}, callback, asyncState)
        End Function

        ''' <summary>
        ''' The End method is a Sub that uses the same shifted indexes as the blocking call.
        ''' </summary>
        Public Sub EndShippingServices_Packages_TotalPackageDimensions(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken, ByRef p As Package)
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Slot 0 is the token in the asynchronous path too; the indexes must stay one lower
            ' than in the methods that return a value.
            token = CType(results(0), AuthenticationToken)
            p = CType(results(1), Package)
        End Sub

        ''' <summary>
        ''' Returns a PackageShippingStatus for the package. The package is sent whole and also
        ''' comes back ByRef.
        ''' </summary>
        <SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/Ship" & _
            "pingServices_Packages_GetPackageShippingStatus", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Wrapped)> _
        Public Function ShippingServices_Packages_GetPackageShippingStatus(ByRef token As AuthenticationToken, ByRef p As Package) As PackageShippingStatus
            ' The token and the package are the two arguments, and both are returned as out
            ' values.
            Dim results() As Object = Me.Invoke("ShippingServices_Packages_GetPackageShippingStatus", New Object() {token, p})
            token = CType(results(1), AuthenticationToken)
            p = CType(results(2), Package)
            ' If slot 0 were Nothing, CType to the enum would give its zero value instead of
            ' raising an error.
            Return CType(results(0), PackageShippingStatus)
        End Function

        ''' <summary>
        ''' Sends the package ByVal, like the other Begin methods that take a Package.
        ''' </summary>
        Public Function BeginShippingServices_Packages_GetPackageShippingStatus(ByVal token As AuthenticationToken, ByVal p As Package, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("ShippingServices_Packages_GetPackageShippingStatus", New Object() {token, p}, callback, asyncState)
        End Function

        ''' <summary>
        ''' The status comes from slot 0, while the token and package come from slots 1 and 2.
        ''' </summary>
        Public Function EndShippingServices_Packages_GetPackageShippingStatus(ByVal asyncResult As System.IAsyncResult, ByRef token As AuthenticationToken, ByRef p As Package) As PackageShippingStatus
            Dim results() As Object = Me.EndInvoke(asyncResult)
            token = CType(results(1), AuthenticationToken)
            p = CType(results(2), Package)
            Return CType(results(0), PackageShippingStatus)
        End Function

        ''' <summary>
        ''' Sends a tracking number with a ShippingMethodType and returns the server's string. The
        ''' string is not parsed or checked here, so an empty or Nothing result goes straight to the
        ''' caller.
        ''' </summary>
        <SoapDocumentMethodAttribute("http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2/Ship" & _
            "pingServices_GenerateTrackingLink", RequestNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", ResponseNamespace:="http://www.bvsoftware.com/bvc2004/schemas/2004/11/01/WebServices2", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Wrapped)> _
        Public Function ShippingServices_GenerateTrackingLink(ByRef token As AuthenticationToken, ByVal trackingNumber As String, ByVal shipBy As ShippingMethodType) As String
            ' The tracking number and the carrier type follow the token in parameter order; the
            ' enum is written by member name, as in ShippingServices_GetShippingMethodTypeName.
            Dim results() As Object = Me.Invoke("ShippingServices_GenerateTrackingLink", New Object() {token, trackingNumber, shipBy})
            token = CType(results(1), AuthenticationToken)
            ' Only the token is an out value, so the link is in slot 0 and the token in slot 1.
            Return CType(results(0), String)
        End Function

    End Class

End Namespace
