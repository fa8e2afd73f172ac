Imports System.IO
Imports System.Reflection
Imports System.Security.Principal
Imports System.Web
Imports System.Web.Services.Protocols
Imports System.Web.SessionState
Imports System.Xml
Imports GaldeVan.ShipperService.Config
Imports Svc = GaldeVan.ShipperService

' The ShipperService core (GaldeVan.ShipperService) and its configuration (GaldeVan.ShipperService.Config) as a store's site runs them: each test
' runs in an application domain whose config file is the host's web.config (host/bvc5), with
' ShipperService.config in a folder of the test's own.
Public Class ServiceTests

    ''' <summary>
    ''' Runs the private shared test body named by test inside a new AppDomain. The domain's
    ''' configuration file is a copy of the host web.config, with its configProvider path pointed
    ''' into a fresh temporary folder, so each test starts without a ShipperService.config and no
    ''' configuration state carries over between tests.
    ''' </summary>
    Private Shared Sub InSite(ByVal test As String)
        ' CodeBase is a URI, so LocalPath turns it into a file path. Its folder becomes the new
        ' domain's ApplicationBase, so the tests and the service load from the same bin.
        Dim bin As String = Path.GetDirectoryName(New Uri(GetType(ServiceTests).Assembly.CodeBase).LocalPath)
        Dim root As String = bin
        ' Walks up one folder at a time until a folder holding host/bvc5/web.config is found.
        ' TrimEnd drops a trailing separator so that GetDirectoryName moves to the parent instead
        ' of returning the same folder.
        Do Until File.Exists(Path.Combine(root, "host/bvc5/web.config"))
            root = Path.GetDirectoryName(root.TrimEnd(Path.DirectorySeparatorChar))
        Loop
        ' The N format gives 32 hex digits without dashes, so each run gets its own site folder
        ' and repeated or parallel tests share no files.
        Dim site As String = Path.Combine(Path.GetTempPath(), "site-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(site)
        Dim config As New XmlDocument()
        config.Load(Path.Combine(root, "host/bvc5/web.config"))
        ' Only the configProvider path attribute is rewritten, and the first match anywhere in the
        ' document is used. The host web.config must carry that attribute, or .Value is read on
        ' Nothing.
        config.SelectSingleNode("//configProvider/@path").Value = Path.Combine(site, "ShipperService.config")
        config.Save(Path.Combine(site, "web.config"))

        Dim setup As New AppDomainSetup()
        setup.ApplicationBase = bin
        ' ConfigurationManager in the new domain reads this rewritten web.config, which is what
        ' sends the service configuration to the site folder.
        setup.ConfigurationFile = Path.Combine(site, "web.config")
        Dim domain As AppDomain = AppDomain.CreateDomain(test, Nothing, setup)
        Try
            ' DoCallBack's delegate takes no arguments, so the site folder and the method name
            ' travel as domain data and are read back with GetData.
            domain.SetData("site", site)
            domain.SetData("test", test)
            ' RunTest executes inside the new domain, so statics, HttpContext.Current and cached
            ' configuration set by the test belong to that domain only.
            domain.DoCallBack(AddressOf RunTest)
        Finally
            ' The domain is unloaded before the folder is deleted so that nothing still holds its
            ' files, and both steps run even when the test fails.
            AppDomain.Unload(domain)
            Directory.Delete(site, True)
        End Try
    End Sub

    Private Shared Sub RunTest()
        Try
            ' Finds the test body by name among private shared methods and invokes it with no
            ' arguments.
            GetType(ServiceTests).GetMethod(CStr(AppDomain.CurrentDomain.GetData("test")), BindingFlags.NonPublic Or BindingFlags.Static).Invoke(Nothing, Nothing)
        Catch ex As TargetInvocationException
            ' Reflection wraps the test's exception in a TargetInvocationException. The inner
            ' exception's full text, message and stack trace, goes back to the runner inside a
            ' plain Exception.
            Throw New Exception(ex.InnerException.ToString())
        End Try
    End Sub

    ' A token as the desktop asks for it (DataAccess's agent builds the request from the serial number).
    Friend Shared Function IssueToken(ByVal service As StoreService, ByVal serial As String) As String
        ' The desktop agent's request builder is private, so it is reached by reflection and given
        ' the user name and serial as the desktop gives them.
        Dim request As MethodInfo = GetType(GaldeVan.Shipper.DataAccess.WebServicesAgentBase).GetMethod("GetEncryptedServiceRequest", BindingFlags.NonPublic Or BindingFlags.Static)
        service.Username = New Svc.ShipperServiceBase.UsernameToken()
        service.Username.Username = "serviceAdmin"
        ' GetServiceToken is called as serviceAdmin, whose password is the serial's hash with the
        ' fixed salt, so the token is issued under this serial's licence.
        service.Username.Password = Authentication.GetPasswordHash(serial, "saltPassword")
        Dim token As String = service.GetServiceToken(CStr(request.Invoke(Nothing, New Object() {"clerk", serial})))
        ' Once the token is issued, the credentials switch to the clerk named in the request. The
        ' token goes into the RequestToken header that later calls on this object carry.
        service.Username.Username = "clerk"
        service.Username.Password = "pw"
        service.Token = New Svc.ShipperServiceBase.RequestToken()
        service.Token.Value = token
        ' The token is returned so that callers can place it on another service object, as the
        ' foreign-token case and Bvc2004Jobs do.
        Return token
    End Function

    <Fact>
    Public Sub ServiceTokenIsAcceptedByTheNextCallAndOthersAreRefused()
        InSite("TokenCalls")
    End Sub

    Private Shared Sub TokenCalls()
        ' With user authorization off, GetUsernames needs only a valid token, so the refusals
        ' below come from the token check alone.
        ServiceConfiguration.SetUserAuthorizationEnabled(False)
        Dim service As New StoreService("SN-1111")
        IssueToken(service, "SN-1111")
        Assert.Equal(New String() {"admin", "clerk"}, service.GetUsernames())

        Dim foreign As String = IssueToken(New StoreService("SN-2222"), "SN-2222")
        ' Built to have expired a minute ago. It is encrypted below with this service's own
        ' private method, so only the expiry can make it fail.
        Dim expired As New Svc.ShipperServiceBase.ServiceToken(Guid.NewGuid().ToString(), String.Empty, DateTime.UtcNow.AddMinutes(-1))
        Dim encrypt As MethodInfo = GetType(Svc.ShipperServiceBase).GetMethod("EncryptServiceToken", BindingFlags.NonPublic Or BindingFlags.Instance)
        ' A literal that was never issued, the token of another serial, and the expired one. Each
        ' replaces the header on the same service and each must fail with the same header message.
        For Each token As String In New String() {"bm90IGEgdG9rZW4=", foreign, CStr(encrypt.Invoke(service, New Object() {expired}))}
            service.Token.Value = token
            Assert.Equal("Invalid request token.", Assert.Throws(Of SoapHeaderException)(Function() service.GetUsernames()).Message)
        Next
    End Sub

    <Fact>
    Public Sub AuthorizeFollowsTheUserAuthenticationSwitch()
        InSite("AuthorizeCalls")
    End Sub

    Private Shared Sub AuthorizeCalls()
        Dim service As New StoreService("SN-1111")
        IssueToken(service, "SN-1111")
        ' A new site authenticates its users, and nobody is signed in.
        Assert.True(ServiceConfiguration.GetUserAuthenticationEnabled())
        Assert.Throws(Of HttpException)(Function() service.GetDropShippers())

        Dim config As ServiceConfiguration = ServiceConfiguration.Instance()
        Dim clerk As New User("clerk")
        ' Filters apply in order: "-*" excludes every drop shipper, then the include brings one
        ' back.
        clerk.Filters = New String() {"-*", "+Acme"}
        config.Users.Add(clerk)
        ' Commit stores the user in the site's ShipperService.config, where the next
        ' GetDropShippers finds it.
        config.Commit()
        ' The identity is "Clerk" while the user was added as "clerk", so the user lookup ignores
        ' case.
        service.Identity = New GenericIdentity("Clerk")
        Assert.Equal(New String() {"Acme"}, service.GetDropShippers())

        ' With authorization off, neither filters nor identity matter, and both shippers come back
        ' even with Identity cleared.
        ServiceConfiguration.SetUserAuthorizationEnabled(False)
        service.Identity = Nothing
        Assert.Equal(New String() {"Acme", "Zeta"}, service.GetDropShippers())
    End Sub

    <Fact>
    Public Sub UsersAreWrittenAndReadBack()
        InSite("UserSettings")
    End Sub

    Private Shared Sub UserSettings()
        Dim config As ServiceConfiguration = ServiceConfiguration.Instance()
        Dim clerk As New User("clerk")
        ' Style and SendCustomerEmail are set explicitly, while UpdatePaymentStatus is left unset
        ' and must read back as default.
        clerk.Style = New DefaultableString("http://127.0.0.1/packing.xsl")
        clerk.SendCustomerEmail = New DefaultableBoolean(False)
        config.Users.Add(clerk)
        config.Users.Add(New User("admin"))
        config.Commit()

        Dim users As UserCollection = ServiceConfiguration.Instance().Users
        Assert.Equal(2, users.Count)
        ' GetByKey finds the user whatever the case of the key.
        Assert.Equal("http://127.0.0.1/packing.xsl", users.GetByKey("CLERK").Style.ToString())
        Assert.False(users.GetByKey("clerk").SendCustomerEmail.IsDefault)
        Assert.False(users.GetByKey("clerk").SendCustomerEmail.Value)
        Assert.True(users.GetByKey("clerk").UpdatePaymentStatus.IsDefault)
        Assert.True(users.GetByKey("admin").Style.IsDefault)
        ' A user given no filters reads back with Filters as Nothing.
        Assert.Null(users.GetByKey("admin").Filters)
    End Sub

    ' A request for the admin page of the site on port 8080, outside a web server, in an application at /bvc5.
    Private Class PageRequest
        Inherits System.Web.Hosting.SimpleWorkerRequest
        Private _site As String
        Public Sub New(ByVal site As String)
            ' Application /bvc5 mapped to the site folder, page Default.aspx, an empty query, and
            ' output discarded.
            MyBase.New("/bvc5", site, "Default.aspx", "", TextWriter.Null)
            _site = site
            ' ASP.NET's runtime reads the application's virtual and physical paths from these
            ' domain data entries. Setting them places the application in the site folder.
            AppDomain.CurrentDomain.SetData(".appVPath", "/bvc5")
            AppDomain.CurrentDomain.SetData(".appPath", site)
        End Sub
        Public Overrides Function MapPath(ByVal virtualPath As String) As String
            ' Every virtual path maps to the file of the same name directly in the site folder, so
            ' web.config resolves to the test's copy.
            Return Path.Combine(_site, Path.GetFileName(virtualPath))
        End Function
        Public Overrides Function GetLocalPort() As Integer
            ' This port is what appears in the proxy URL checked by ServiceBesideThePage.
            Return 8080
        End Function
    End Class

    <Fact>
    Public Sub AspNetAuthorizationSwitchRewritesWebConfig()
        InSite("AuthorizationSwitch")
    End Sub

    Private Shared Sub AuthorizationSwitch()
        Dim site As String = CStr(AppDomain.CurrentDomain.GetData("site"))
        ' Installs a request for the site as HttpContext.Current for the switch calls that follow,
        ' which work on the site's web.config.
        HttpContext.Current = New HttpContext(New PageRequest(site))
        Assert.False(ServiceConfiguration.GetASPNETAuthenticationEnabled())
        ServiceConfiguration.SetASPNETAuthorizationEnabled(True)
        Assert.True(ServiceConfiguration.GetASPNETAuthenticationEnabled())
        Dim config As New XmlDocument()
        config.Load(Path.Combine(site, "web.config"))
        ' Switching on writes a deny rule as the first child of system.web/authorization.
        Assert.Equal("deny", config.SelectSingleNode("/configuration/system.web/authorization").FirstChild.Name)
        ServiceConfiguration.SetASPNETAuthorizationEnabled(False)
        Assert.False(ServiceConfiguration.GetASPNETAuthenticationEnabled())

        ' Any other first rule is not one of the two the switch writes.
        config.Load(Path.Combine(site, "web.config"))
        ' Switching off leaves an allow rule with a users attribute, and this edit changes its
        ' value.
        config.SelectSingleNode("//authorization/allow/@users").Value = "bob"
        config.Save(Path.Combine(site, "web.config"))
        Assert.Throws(Of ApplicationException)(Function() ServiceConfiguration.GetASPNETAuthenticationEnabled())
    End Sub

    <Fact>
    Public Sub UserFiltersKeepOnlyTheIncludedDropShippers()
        InSite("UserFilters")
    End Sub

    Private Shared Sub UserFilters()
        Dim service As New StoreService("SN-1111")
        IssueToken(service, "SN-1111")
        Dim config As ServiceConfiguration = ServiceConfiguration.Instance()
        Dim clerk As New User("clerk")
        ' An include alone, without a leading exclude, still narrows the list to that one shipper.
        clerk.Filters = New String() {"+Acme"}
        config.Users.Add(clerk)
        ' The documented form, with a space after the sign.
        Dim packer As New User("packer")
        packer.Filters = New String() {"-*", "+ Zeta"}
        config.Users.Add(packer)
        config.Commit()
        ' Changing Identity on the same service object changes whose filters apply to the next
        ' call.
        service.Identity = New GenericIdentity("clerk")
        Assert.Equal(New String() {"Acme"}, service.GetDropShippers())
        service.Identity = New GenericIdentity("packer")
        Assert.Equal(New String() {"Zeta"}, service.GetDropShippers())
    End Sub

    <Fact>
    Public Sub StringListAddGivesTheIndexAndAUniqueListRefusesARepeatedString()
        Dim list As New Svc.StringCollection()
        ' Add returns the new item's index: 0 for the first item, then 1 for the second through
        ' IList.
        Assert.Equal(0, list.Add("Acme"))
        Assert.Equal(1, CType(list, IList).Add("Zeta"))
        Dim unique As Svc.StringCollection = Svc.StringCollection.Unique(list)
        Assert.Throws(Of ArgumentException)(Sub() unique.AddRange(New String() {"Bolt", "Bolt"}))
        ' The original list still counts two after the unique list refused the repeated string.
        Assert.Equal(2, list.Count)
    End Sub

    <Fact>
    Public Sub AdminPageWithoutASetAddressCallsTheServiceBesideIt()
        InSite("ServiceBesideThePage")
    End Sub

    Private Shared Sub ServiceBesideThePage()
        Dim site As String = CStr(AppDomain.CurrentDomain.GetData("site"))
        Dim config As New XmlDocument()
        config.Load(Path.Combine(site, "web.config"))
        ' Removes the ShipperService.Url setting so that the admin page has no configured address.
        Dim url As XmlNode = config.SelectSingleNode("//appSettings/add[@key='ShipperService.Url']")
        url.ParentNode.RemoveChild(url)
        config.Save(Path.Combine(site, "web.config"))
        HttpContext.Current = New HttpContext(New PageRequest(site))
        ' GetProxy is private. With no address set, its URL comes from the current request: host,
        ' the port from PageRequest, the /bvc5 path and the service page name.
        Dim proxy As Object = GetType(ShipperServiceAccess).GetMethod("GetProxy", BindingFlags.NonPublic Or BindingFlags.Static).Invoke(Nothing, Nothing)
        Assert.Equal("http://127.0.0.1:8080/bvc5/shipperservice1.asmx", CType(proxy, SoapHttpClientProtocol).Url)
    End Sub

    <Fact>
    Public Sub UserEditorHiddenForAnUnknownUserShowsTheNextUser()
        InSite("EditorShownAgain")
    End Sub

    Private Shared Sub EditorShownAgain()
        Dim config As ServiceConfiguration = ServiceConfiguration.Instance()
        config.Users.Add(New User("clerk"))
        config.Commit()
        HttpContext.Current = New HttpContext(New PageRequest(CStr(AppDomain.CurrentDomain.GetData("site"))))
        ' Attaches a new in-process session with a 20-minute timeout to the context before
        ' SetAdminUser is called.
        SessionStateUtility.AddHttpSessionStateToContext(HttpContext.Current, New HttpSessionStateContainer("admin", New SessionStateItemCollection(), New HttpStaticObjectsCollection(), 20, True, HttpCookieMode.UseCookies, SessionStateMode.InProc, False))
        AdminUser.SetAdminUser("admin", "pw")
        Dim editor As New UserEditor()
        editor.Page = New System.Web.UI.Page()
        ' Fills every private control field with a new instance of its type, in place of the
        ' controls the markup would create, so setting Username finds no control that is Nothing.
        For Each field As FieldInfo In GetType(UserEditor).GetFields(BindingFlags.NonPublic Or BindingFlags.Instance)
            If GetType(System.Web.UI.Control).IsAssignableFrom(field.FieldType) Then field.SetValue(editor, Activator.CreateInstance(field.FieldType))
        Next
        ' An unknown user hides the editor, and a known user set afterwards must show it again.
        editor.Username = "nobody"
        Assert.False(editor.Visible)
        editor.Username = "clerk"
        Assert.True(editor.Visible)
    End Sub

    <Fact>
    Public Sub AuthorizationRulesOfWebConfigAreRead()
        InSite("AuthorizationRules")
    End Sub

    Private Shared Sub AuthorizationRules()
        Dim site As String = CStr(AppDomain.CurrentDomain.GetData("site"))
        HttpContext.Current = New HttpContext(New PageRequest(site))
        Dim config As New XmlDocument()
        config.Load(Path.Combine(site, "web.config"))
        ' A deny rule for anonymous users preceded by a comment reads as the switch's on state, so
        ' comments before the rule are passed over.
        config.SelectSingleNode("//authorization").InnerXml = "<!-- Shipper Service --><deny users=""?"" />"
        config.Save(Path.Combine(site, "web.config"))
        Assert.True(ServiceConfiguration.GetASPNETAuthenticationEnabled())

        ' A rule by role is not one of the two the switch writes.
        config.SelectSingleNode("//authorization").InnerXml = "<allow roles=""Admins"" />"
        config.Save(Path.Combine(site, "web.config"))
        Assert.Throws(Of ApplicationException)(Function() ServiceConfiguration.GetASPNETAuthenticationEnabled())
    End Sub

End Class
