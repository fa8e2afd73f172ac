Imports System.IO
Imports System.Net
Imports System.Reflection
Imports System.Runtime.Serialization
Imports System.Web
Imports GaldeVan.ShipperService
Imports Bvc5 = GaldeVan.ShipperService.Bvc5
Imports P = GaldeVan.ShipperService.Bvc5.BVC5Services3

''' <summary>
''' The jobs of the Shipper Service for BVC5 (GaldeVan.ShipperService.Bvc5) against the store stand-in (stubs/Bvc5Store)
''' served by host/start.sh on 127.0.0.1:8080 (HOST_PORT, as there), started here when it is not running. Behind the
''' licence, each job runs in an application domain configured as the service's web application,
''' on a service that the test builds with its own ExtendedLicense.
''' </summary>
Public Class Bvc5Tests
    ''' <summary>
    ''' Base address of the store's host, where HOST_PORT replaces port 8080 when set. Every store
    ''' proxy, each probe in EnsureHost and the address rewriting in
    ''' StoreInformation_AnswersTheContactEmailTheServiceSet derive from it.
    ''' </summary>
    Friend Shared ReadOnly HOST As String = "http://127.0.0.1:" & If(Environment.GetEnvironmentVariable("HOST_PORT"), "8080")
    ''' <summary>
    ''' Holds a single runner for the tests that call Runner(). State those tests change in the
    ''' store, such as a street or a password, is therefore seen by the tests that run after them.
    ''' </summary>
    Private Shared _runner As Bvc5Runner

    ''' <summary>
    ''' On the first call it makes sure the host answers, then builds the runner in a new web
    ''' application whose StandardURL is the host's /bvc5 store. Later calls return the same runner.
    ''' </summary>
    Friend Shared Function Runner() As Bvc5Runner
        If _runner Is Nothing Then
            EnsureHost()
            _runner = CType(Site(GetType(Bvc5Runner), NewFolder(HOST & "/bvc5")), Bvc5Runner)
        End If
        Return _runner
    End Function

    ''' <summary>
    ''' A service's web application: its web.config (the store at standardUrl) and bin in a folder of
    ''' its own.
    ''' </summary>
    Friend Shared Function NewFolder(ByVal standardUrl As String) As String
        ' A new GUID in N format gives each call a folder of its own, so applications never share
        ' a web.config or a ShipperService.config.
        Dim folder As String = Path.Combine(Path.GetTempPath(), "bvc5tests-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Path.Combine(folder, "bin"))
        ' Copies every DLL beside the test assembly into bin. The ASP.NET application host loads
        ' the runner's type and the service assemblies from the application's bin folder.
        For Each assembly As String In Directory.GetFiles(AppDomain.CurrentDomain.BaseDirectory, "*.dll")
            File.Copy(assembly, Path.Combine(folder, "bin", Path.GetFileName(assembly)))
        Next
        ' Registers both section handlers and points the shipperService section at
        ' ShipperService.config in this folder, reloaded when it changes. StandardURL is
        ' standardUrl; a later copied file named web.config replaces this one.
        File.WriteAllText(Path.Combine(folder, "web.config"), String.Format(
            "<configuration><configSections>" &
            "<section name=""applicationConfigurationManagement"" type=""GaldeVan.ApplicationBlocks.ConfigurationManagement.ConfigurationManagerSectionHandler, GaldeVan.ApplicationBlocks.ConfigurationManagement"" />" &
            "<section name=""shipperService"" type=""GaldeVan.ShipperService.Config.ServiceConfigurationHandler, GaldeVan.ShipperService.Config"" /></configSections>" &
            "<applicationConfigurationManagement defaultSection=""shipperService""><configSection name=""shipperService"">" &
            "<configProvider path=""ShipperService.config"" refreshOnChange=""true"" encrypted=""false"" /></configSection></applicationConfigurationManagement>" &
            "<appSettings><add key=""StandardURL"" value=""{0}"" /></appSettings></configuration>", standardUrl))
        Return folder
    End Function

    ''' <summary>Gives an object of type runner made in the web application /bvc5 in folder.</summary>
    Friend Shared Function Site(ByVal runner As Type, ByVal folder As String) As Object
        ' Creates a new application domain with virtual path /bvc5 and physical path folder, makes
        ' runner there and returns a proxy to it. This is why Bvc5Runner and Bvc5Site derive from
        ' MarshalByRefObject.
        Return System.Web.Hosting.ApplicationHost.CreateApplicationHost(runner, "/bvc5", folder)
    End Function

    ''' <summary>
    ''' Only a WebException counts as "not answering"; any other exception reaches the caller.
    ''' </summary>
    Private Shared Function Answers(ByVal url As String) As Boolean
        Try
            Using client As New WebClient()
                client.DownloadString(url)
            End Using
            Return True
        Catch ex As WebException
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Walks up from the test's base directory to the first folder that holds host/start.sh. If no
    ''' ancestor has it, folder becomes Nothing and the loop ends with a NullReferenceException.
    ''' </summary>
    Private Shared Function Root() As String
        Dim folder As New DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory)
        Do Until File.Exists(Path.Combine(folder.FullName, "host/start.sh"))
            folder = folder.Parent
        Loop
        Return folder.FullName
    End Function

    ''' <summary>
    ''' Runs start.sh only if the store's web service does not answer, waits for the script to exit,
    ''' then polls once a second for up to 60 seconds. It returns without error even if the store
    ''' never answers, so the failure shows up in the first store call instead.
    ''' </summary>
    Private Shared Sub EnsureHost()
        If Answers(HOST & "/bvc5/webservices3.asmx") Then Exit Sub
        ' UseShellExecute False starts bash directly as a child process.
        Dim start As Process = Process.Start(New ProcessStartInfo("bash", Path.Combine(Root(), "host/start.sh")) With {.UseShellExecute = False})
        start.WaitForExit()
        For n As Integer = 1 To 60
            If Answers(HOST & "/bvc5/webservices3.asmx") Then Exit Sub
            Threading.Thread.Sleep(1000)
        Next
    End Sub

    <Fact>
    Public Sub SendReceiveShipments_ReturnsUnshippedOrdersWithTheirItems()
        ' Each entry reads order|carrier|method|attention|city|state|country|quantity|items. Items
        ' are sorted, so G-200 always comes before W-100, whatever order the store returns them
        ' in.
        Dim shipments() As String = Runner().Shipments()
        Assert.Contains("1001|UPS|Ground|Jane Doe|Seattle|WA|US|3|G-200 x1 Acme Supply Color=Red, W-100 x2", shipments)
        Assert.Contains("1002|USPS|Priority Mail|John Q. Public|Vancouver|BC|CA|4|B-300 x4 Bolt Works", shipments)
        ' The cancelled order 1003 is left out.
        Assert.DoesNotContain(shipments, Function(s As String) s.StartsWith("1003|"))
    End Sub

    <Fact>
    Public Sub ShipmentSentBackWithTracking_ShipsItsPackage_AndVoidTakesItBack()
        ' The four results are: the package state after shipping, the order's notes, the number of
        ' mails sent in between, and the package state after the void.
        Dim result() As String = Runner().ShipAndVoid("1001", "1ZTEST1001")
        Assert.Equal("shipped=True tracking=1ZTEST1001 order=FullyShipped payment=Paid", result(0))
        Assert.Contains("marked as shipped and tracking updated", result(1))
        ' Exactly one mail, the customer's, is sent during the shipping.
        Assert.Equal("1", result(2))
        Assert.Equal("shipped=False tracking= order=Unshipped payment=Paid", result(3))
    End Sub

    <Fact>
    Public Sub ShipmentOfAnUnknownPackage_ComesBackAsConflict()
        ' A package id the store does not have comes back as a conflict row, not as an exception.
        Assert.Equal("NoMatchingShipment", Runner().SendUnknownShipment())
    End Sub

    <Fact>
    Public Sub DropShippersShippingMethodsAndUsernames()
        Dim runner As Bvc5Runner = Bvc5Tests.Runner()
        Assert.Equal(New String() {"Acme Supply", "Bolt Works"}, runner.DropShippers())
        Dim methods() As String = runner.ShippingMethods()
        Assert.Contains("UPS|UPS Ground|method-ground|True", methods)
        Assert.Contains("UPS|2nd Day Air||False", methods)
        Assert.Contains("USPS|Priority Mail|method-priority|True", methods)
        Assert.DoesNotContain("USPS|Priority Mail||False", methods)
        Assert.Equal(New String() {"admin", "clerk", "jane"}, runner.Usernames())
    End Sub

    <Fact>
    Public Sub ShipperAddresses_AreReadAndUpdated()
        Dim runner As Bvc5Runner = Bvc5Tests.Runner()
        ' The name lookup ignores case: "bolt works" finds Bolt Works. The first field is the
        ' address key.
        Assert.Equal("M.maker-bolt|9 Forge Lane|Vancouver|BC|CA|docks@bolt.example", runner.ShipperAddress("bolt works"))
        Assert.Null(runner.ShipperAddress("Nobody"))
        ' The tick count makes the street differ on every run, so the assertion shows that this
        ' update was written, not one left by an earlier run.
        Dim street As String = "7 Mill Road " & Date.Now.Ticks
        Assert.Equal("V.vendor-acme|" & street & "|Portland|OR|US|ship@acme.example", runner.UpdateShipperStreet("Acme Supply", street))
        ' An empty name selects the store's own address, key C, which is updated the same way.
        Assert.Equal("C|" & street & "|Seattle|WA|US|orders@store.example", runner.UpdateShipperStreet(String.Empty, street))
    End Sub

    <Fact>
    Public Sub Authorized_NeedsAdminRights_AndChangePasswordChangesTheStorePassword()
        Dim runner As Bvc5Runner = Bvc5Tests.Runner()
        ' Valid credentials without admin rights give False. A wrong password gives an error,
        ' which Runner.Authorized returns as its message.
        Assert.Equal("True", runner.Authorized("admin", "admin5"))
        Assert.Equal("False", runner.Authorized("clerk", "clerk5"))
        Assert.Contains("Can not validate user.", runner.Authorized("admin", "wrong"))
        ' The store keeps the new password, so it is changed back to clerk5 before the test ends.
        Assert.True(runner.ChangePassword("clerk", "clerk5", "clerk6"))
        Assert.False(runner.StoreLogin("clerk", "clerk5"))
        Assert.True(runner.StoreLogin("clerk", "clerk6"))
        Assert.True(runner.ChangePassword("clerk", "clerk6", "clerk5"))
        Assert.Contains("Can not change password.", runner.ChangePasswordError("clerk", "wrong", "clerk7"))
    End Sub

    <Fact>
    Public Sub StoreInformation_AnswersTheContactEmailTheServiceSet()
        EnsureHost()
        ' The host's BVC5 application as host/start.sh lays it out, served here on a port of the test's own.
        Dim address As String = SoapEndpoint.FreeAddress()
        Dim hosted As String = Path.Combine(Root(), "run/host/bvc5")
        Dim folder As String = NewFolder(String.Empty)
        For Each name As String In Directory.GetFiles(hosted)
            File.WriteAllText(Path.Combine(folder, Path.GetFileName(name)), File.ReadAllText(name).Replace(New Uri(HOST).Authority, address))
        Next
        ' Only assemblies not already copied from the test's base directory are added, so the
        ' test's own copies are kept.
        For Each assembly As String In Directory.GetFiles(Path.Combine(hosted, "bin"))
            If Not File.Exists(Path.Combine(folder, "bin", Path.GetFileName(assembly))) Then File.Copy(assembly, Path.Combine(folder, "bin", Path.GetFileName(assembly)))
        Next
        ' The site and the runner that Serve returns share one application domain, so the runner's
        ' service reads this copied application's configuration.
        Dim application As Bvc5Site = CType(Site(GetType(Bvc5Site), folder), Bvc5Site)
        Try
            Dim email As String = "shipping" & Date.Now.Ticks & "@store.example"
            ' The first value is the contact email that the copied application starts with; the
            ' second is the one just set.
            Assert.Equal(New String() {"orders@store.example", email}, application.Serve("http://" & address & "/bvc5/").StoreEmailAfterUpdate(email))
        Finally
            ' Closing the listener stops the answering thread and frees the port, even when the
            ' assertion fails.
            application.Close()
        End Try
    End Sub

    <Fact>
    Public Sub OverHttp_EveryLicensedCallIsRefused()
        EnsureHost()
        ' Each operation is posted as a SOAP 1.1 envelope with an empty body, and SOAPAction set
        ' to the service namespace plus the operation name.
        For Each method As String In New String() {"ChangePassword", "GetDropShippers", "GetServiceToken", "GetShipperAddress", "GetShippingMethods", "GetUsernames", "SendReceiveShipments", "SendShipments", "UpdateShipperAddress"}
            Using client As New WebClient()
                client.Headers("Content-Type") = "text/xml; charset=utf-8"
                client.Headers("SOAPAction") = """http://galdevan.net/ShipperService/2005-12-05/" & method & """"
                Dim answer As String
                Try
                    answer = client.UploadString(HOST & "/bvc5/shipperservice1.asmx", String.Format(
                        "<?xml version=""1.0"" encoding=""utf-8""?><soap:Envelope xmlns:soap=""http://schemas.xmlsoap.org/soap/envelope/""><soap:Body><{0} xmlns=""http://galdevan.net/ShipperService/2005-12-05"" /></soap:Body></soap:Envelope>", method))
                Catch ex As WebException
                    ' A SOAP fault arrives with an error status, which WebClient throws as a
                    ' WebException. Reading the response body lets the message be checked either
                    ' way.
                    answer = New StreamReader(ex.Response.GetResponseStream()).ReadToEnd()
                End Try
                ' The hosted service has no licence injected, so it refuses each of these calls.
                Assert.Contains("You are not licensed to run Shipper Service.", answer)
            End Using
        Next
    End Sub

    <Fact>
    Public Sub ServiceCodesRefusedForARejectedToken_AreAskedAgainLater()
        ' A runner of its own: the codes are kept in its application's cache.
        EnsureHost()
        Dim runner As Bvc5Runner = CType(Site(GetType(Bvc5Runner), NewFolder(HOST & "/bvc5")), Bvc5Runner)
        ' A new, empty AuthenticationToken is one the store never issued.
        Assert.Equal("You are not authorized to access the underlying store.", runner.ServiceCodesWithRejectedToken("provider-ups"))
        ' After the refusal, the same application still gets UPS service codes when asked again,
        ' and lists 2nd Day Air.
        Assert.Contains("UPS|2nd Day Air||False", runner.ShippingMethods())
    End Sub
End Class

''' <summary>
''' Serves the web application it is made in on 127.0.0.1, each request handed to ASP.NET in this
''' application domain, and runs the service calls beside it (a Bvc5Runner of the same domain).
''' </summary>
Public Class Bvc5Site
    Inherits MarshalByRefObject

    ''' <summary>
    ''' There is one listener per site; Serve gives it its prefix.
    ''' </summary>
    Private ReadOnly _listener As New HttpListener()

    ''' <summary>
    ''' HttpListener needs the prefix to end with "/". The returned runner is created in this
    ''' domain, next to the ASP.NET runtime that answers the requests.
    ''' </summary>
    Public Function Serve(ByVal prefix As String) As Bvc5Runner
        _listener.Prefixes.Add(prefix)
        _listener.Start()
        ' A background thread does not keep the process alive if Close is never called.
        Dim answering As New Threading.Thread(AddressOf Answer)
        answering.IsBackground = True
        answering.Start()
        Return New Bvc5Runner()
    End Function

    Public Sub Close()
        _listener.Close()
    End Sub

    ''' <summary>
    ''' Requests are handled one at a time: the next context is taken only after Done is set. Close
    ''' makes GetContext throw HttpListenerException or ObjectDisposedException, and either one ends
    ''' the loop quietly.
    ''' </summary>
    Private Sub Answer()
        Try
            Do
                Dim request As New ListenerRequest(_listener.GetContext())
                ' ProcessRequest can finish asynchronously, which is why the loop waits on Done.
                HttpRuntime.ProcessRequest(request)
                request.Done.WaitOne()
            Loop
        Catch ex As HttpListenerException
        Catch ex As ObjectDisposedException
        End Try
    End Sub

    ''' <summary>
    ''' Adapts one HttpListenerContext to ASP.NET's worker request. Verb, headers and body are read
    ''' from the listener request; status, content type and body are written to the listener
    ''' response.
    ''' </summary>
    Private Class ListenerRequest
        Inherits System.Web.Hosting.SimpleWorkerRequest
        Public ReadOnly Done As New Threading.ManualResetEvent(False)
        Private ReadOnly _context As HttpListenerContext
        Private ReadOnly _body As New MemoryStream()

        Public Sub New(ByVal context As HttpListenerContext)
            ' The page is the path after the application's virtual path and its slash. For
            ' /bvc5/webservices3.asmx with virtual path /bvc5 (length 5), Substring(6) gives
            ' webservices3.asmx. Output goes through SendResponseFromMemory, so the base writer is
            ' TextWriter.Null.
            MyBase.New(context.Request.Url.AbsolutePath.Substring(HttpRuntime.AppDomainAppVirtualPath.Length + 1), context.Request.Url.Query.TrimStart("?"c), TextWriter.Null)
            _context = context
            ' The whole body is read here so it can be reported as preloaded.
            context.Request.InputStream.CopyTo(_body)
        End Sub

        Public Overrides Function GetHttpVerbName() As String
            Return _context.Request.HttpMethod
        End Function

        Public Overrides Function GetKnownRequestHeader(ByVal index As Integer) As String
            ' The header index is turned into its name and looked up; a header that is absent
            ' gives Nothing.
            Return _context.Request.Headers(GetKnownRequestHeaderName(index))
        End Function

        Public Overrides Function GetUnknownRequestHeader(ByVal name As String) As String
            Return _context.Request.Headers(name)
        End Function

        ''' <summary>
        ''' Only headers without a known index are returned here, as name and value pairs, so no
        ''' header is reported twice.
        ''' </summary>
        Public Overrides Function GetUnknownRequestHeaders() As String()()
            Dim headers As New List(Of String())
            For Each name As String In _context.Request.Headers.AllKeys
                If GetKnownRequestHeaderIndex(name) < 0 Then headers.Add(New String() {name, _context.Request.Headers(name)})
            Next
            Return headers.ToArray()
        End Function

        Public Overrides Function GetPreloadedEntityBody() As Byte()
            Return _body.ToArray()
        End Function

        ''' <summary>
        ''' Always True, since the constructor copied the entire body.
        ''' </summary>
        Public Overrides Function IsEntireEntityBodyIsPreloaded() As Boolean
            Return True
        End Function

        ''' <summary>
        ''' Only the code is forwarded; the description is dropped.
        ''' </summary>
        Public Overrides Sub SendStatus(ByVal statusCode As Integer, ByVal statusDescription As String)
            _context.Response.StatusCode = statusCode
        End Sub

        Public Overrides Sub SendKnownResponseHeader(ByVal index As Integer, ByVal value As String)
            ' Content-Type is the only known header that reaches the listener response; the others
            ' are not sent.
            If index = HeaderContentType Then _context.Response.ContentType = value
        End Sub

        Public Overrides Sub SendResponseFromMemory(ByVal data() As Byte, ByVal length As Integer)
            _context.Response.OutputStream.Write(data, 0, length)
        End Sub

        ''' <summary>
        ''' Closing the response sends it to the client. Done then releases the Answer loop.
        ''' </summary>
        Public Overrides Sub EndOfRequest()
            _context.Response.Close()
            Done.Set()
        End Sub
    End Class
End Class

''' <summary>
''' Runs the service calls inside the application domain that Bvc5Tests configures, and reports what
''' it sees as text. The store is observed through its own web services.
''' </summary>
Public Class Bvc5Runner
    Inherits MarshalByRefObject

    ''' <summary>
    ''' The same serial builds the injected licence and is the first argument of the service-admin
    ''' password hash.
    ''' </summary>
    Private Const SERIAL As String = "BVC5-TEST-0001"
    Private ReadOnly _service As Bvc5.ShipperService

    ''' <summary>
    ''' Order matters. Enter runs first so a current request exists, and the licence is injected
    ''' before the token request is encrypted. Credentials switch to admin/admin5 only after the
    ''' service token has been obtained.
    ''' </summary>
    Public Sub New()
        Enter()
        ' GetUninitializedObject runs no constructor and no field initializer, so _license and the
        ' headers must be set by hand.
        _service = CType(FormatterServices.GetUninitializedObject(GetType(Bvc5.ShipperService)), Bvc5.ShipperService)
        GetType(ShipperServiceBase).GetField("_license", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(_service, New GaldeVan.Licensing.ExtendedLicense(SERIAL))
        ' The central service's request for a token, encrypted with the licence as the client does.
        _service.Username = New ShipperServiceBase.UsernameToken()
        _service.Username.Username = "serviceAdmin"
        _service.Username.Password = GaldeVan.ShipperService.Config.Authentication.GetPasswordHash(SERIAL, "saltPassword")
        ' Encrypt is a private instance method of ShipperServiceBase. Calling it by reflection on
        ' this service encrypts the request with the injected licence.
        Dim request As String = CStr(GetType(ShipperServiceBase).GetMethod("Encrypt", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(_service, New Object() {GaldeVan.ShipperService.Config.ShipperServiceAccess.GetServiceRequest("admin")}))
        _service.Token = New ShipperServiceBase.RequestToken()
        ' The token is stored in the service's RequestToken header, which later calls send.
        _service.Token.Value = _service.GetServiceToken(request)
        _service.Username.Username = "admin"
        _service.Username.Password = "admin5"
    End Sub

    ''' <summary>
    ''' Nothing gives an unlimited lease, so the proxy held in Bvc5Tests._runner stays connected for
    ''' the whole run.
    ''' </summary>
    Public Overrides Function InitializeLifetimeService() As Object
        Return Nothing
    End Function

    ''' <summary>The address where this service answers the desktop over SOAP (SoapEndpoint).</summary>
    Public Function Serve() As String
        ' Returns the address that SoapEndpoint.Start gives for this service.
        Return SoapEndpoint.Start(_service)
    End Function

    ''' <summary>
    ''' The request the service answers, in the store's site as the service is installed.
    ''' </summary>
    Private Shared Sub Enter()
        ' Each public method that uses the service calls this first, so the service finds a
        ' current request for shipperservice1.asmx; its output goes to a StringWriter that is
        ' discarded.
        HttpContext.Current = New HttpContext(New System.Web.Hosting.SimpleWorkerRequest("shipperservice1.asmx", String.Empty, New StringWriter()))
    End Sub

    ''' <summary>
    ''' Logs in to the store as admin; the token comes back through the ByRef parameter.
    ''' </summary>
    Private Shared Function OpenStore(ByRef token As P.AuthenticationToken) As P.WebServices3
        Dim proxy As New P.WebServices3()
        proxy.Url = Bvc5Tests.HOST & "/bvc5/webservices3.asmx"
        token = proxy.Login("admin", "admin5")
        Return proxy
    End Function

    ''' <summary>
    ''' Sending an empty dataset downloads the store's shipments under these options.
    ''' </summary>
    Private Function Download(ByVal options As SendReceiveOptions) As ShipperDataset
        Return _service.SendReceiveShipments(New ShipperDataset(), options)
    End Function

    Public Function Shipments() As String()
        Enter()
        Dim result As New List(Of String)
        For Each shipment As ShipperDataset.ShipmentsRow In Download(New SendReceiveOptions()).Shipments
            Dim items As New List(Of String)
            For Each item As ShipperDataset.ItemsRow In shipment.GetItemsRows()
                Dim text As String = String.Format("{0} x{1}", item.Code, item.ShipmentQuantity)
                If item.DropShipper <> String.Empty Then text &= " " & item.DropShipper
                For Each attribute As ShipperDataset.ItemAttributesRow In item.GetItemAttributesRows()
                    text &= String.Format(" {0}={1}", attribute.Name, attribute.Value)
                Next
                items.Add(text)
            Next
            items.Sort()
            result.Add(String.Join("|", New String() {shipment.OrderNumber, shipment.ShipmentCarrier, shipment.ShipmentMethod, shipment.ShipToAttention, shipment.ShipToCity, shipment.ShipToState, shipment.ShipToCountry, shipment.ShipmentQuantity.ToString(), String.Join(", ", items.ToArray())}))
        Next
        Return result.ToArray()
    End Function

    Private Shared Function PackageState(ByVal bvin As String) As String
        Dim token As P.AuthenticationToken = Nothing
        Dim store As P.WebServices3 = OpenStore(token)
        Dim package As P.Package = store.Shipping_Package_FindByBvin(token, bvin)
        Dim order As P.Order = store.Orders_Order_FindByBvin(token, package.OrderId)
        Return String.Format("shipped={0} tracking={1} order={2} payment={3}", package.HasShipped, package.TrackingNumber, order.ShippingStatus, order.PaymentStatus)
    End Function

    ''' <summary>
    ''' Ships the order's shipment with a tracking number, payment taken and the customer told;
    ''' then sends it back void. Gives the package after each, the order's notes and the mails
    ''' the store sent meanwhile.
    ''' </summary>
    Public Function ShipAndVoid(ByVal orderNumber As String, ByVal tracking As String) As String()
        Enter()
        Dim options As New SendReceiveOptions()
        options.UpdatePaymentStatus = True
        options.SendCustomerEmail = True
        Dim token As P.AuthenticationToken = Nothing
        Dim store As P.WebServices3 = OpenStore(token)
        ' The "0" prefix makes a missing or empty setting count as 0, while "3" becomes "03",
        ' which is 3.
        Dim mailsBefore As Integer = CInt("0" & store.WebAppSettings_GetStringSetting(token, "MailsSent"))

        Dim data As ShipperDataset = Download(options)
        ' AcceptChanges marks the downloaded rows unchanged, so the edits below are the row's only
        ' changes.
        data.AcceptChanges()
        Dim shipment As ShipperDataset.ShipmentsRow = CType(data.Shipments.Select("OrderNumber = '" & orderNumber & "'")(0), ShipperDataset.ShipmentsRow)
        ' Stage 4, together with tracking, ship date and payment no longer pending, is what the
        ' first expected state shows as FullyShipped and Paid.
        shipment.StageID = 4
        shipment.ShipmentTrackingNumber = tracking
        shipment.ShipmentShipDate = Date.Today
        shipment.PaymentIsPending = False
        ' The row's values are saved so an identical row can be rebuilt later for the void.
        Dim values() As Object = shipment.ItemArray
        Dim packageBvin As String = shipment.StoreShipmentID
        Dim orderBvin As String = shipment.OrderID
        ' Sending the customer email moves the process to the service's folder; the other tests
        ' keep theirs.
        Dim folder As String = Environment.CurrentDirectory
        ' Restoring CurrentDirectory afterwards undoes the move that sending the customer email
        ' makes.
        _service.SendReceiveShipments(data, options)
        Environment.CurrentDirectory = folder

        Dim result As New List(Of String)
        result.Add(PackageState(packageBvin))
        Dim notes As New List(Of String)
        For Each note As P.OrderNote In store.Orders_Order_FindByBvin(token, orderBvin).Notes
            notes.Add(note.Note)
        Next
        result.Add(String.Join(Environment.NewLine, notes.ToArray()))
        result.Add((CInt("0" & store.WebAppSettings_GetStringSetting(token, "MailsSent")) - mailsBefore).ToString())

        Dim voided As New ShipperDataset()
        ' Rows.Add(values) creates a fresh Added row in a dataset of its own, carrying the shipped
        ' row's values.
        Dim row As ShipperDataset.ShipmentsRow = CType(voided.Shipments.Rows.Add(values), ShipperDataset.ShipmentsRow)
        row.ShipmentIsVoid = True
        ' With ShipmentIsVoid set, the package returns to unshipped with no tracking number, while
        ' the payment stays Paid.
        _service.SendShipments(voided, options)
        result.Add(PackageState(packageBvin))
        Return result.ToArray()
    End Function

    ''' <summary>The error of the service codes of a provider asked with a token the store did not hand out.</summary>
    Public Function ServiceCodesWithRejectedToken(ByVal provider As String) As String
        Enter()
        Try
            ' Success returns an empty string. Only an ApplicationException is turned into its
            ' message; any other exception reaches the caller.
            Bvc5.BVC5ServiceAccess.Shipping_ShippingProvider_ListServiceCodes(New P.AuthenticationToken(), provider)
            Return String.Empty
        Catch ex As ApplicationException
            Return ex.Message
        End Try
    End Function

    Public Function SendUnknownShipment() As String
        Enter()
        Dim data As ShipperDataset = Download(New SendReceiveOptions())
        data.AcceptChanges()
        ' The first downloaded shipment serves as a template, and only its store id is changed to
        ' one the store does not have.
        Dim values() As Object = data.Shipments(0).ItemArray
        Dim unknown As New ShipperDataset()
        Dim row As ShipperDataset.ShipmentsRow = CType(unknown.Shipments.Rows.Add(values), ShipperDataset.ShipmentsRow)
        row.StoreShipmentID = "package-missing"
        row.StageID = 4
        Dim conflicts As ShipperDataset = _service.SendShipments(unknown, New SendReceiveOptions())
        ' ConflictType is stored as a number; the cast to the enum gives its name, such as
        ' NoMatchingShipment.
        Return CType(conflicts.ShipmentConflicts(0).ConflictType, ShipperServiceBase.ConflictType).ToString()
    End Function

    Public Function DropShippers() As String()
        Enter()
        Return _service.GetDropShippers()
    End Function

    Public Function ShippingMethods() As String()
        Enter()
        Dim result As New List(Of String)
        For Each method As ShippingMethod In _service.GetShippingMethods()
            result.Add(String.Join("|", New String() {method.Carrier, method.Method, method.Key, method.Active.ToString()}))
        Next
        Return result.ToArray()
    End Function

    Public Function Usernames() As String()
        Enter()
        Return _service.GetUsernames()
    End Function

    Public Function ShipperAddress(ByVal name As String) As String
        Enter()
        Dim address As ShippingAddress = _service.GetShipperAddress(name)
        ' Nothing means the service knows no shipper by that name.
        If address Is Nothing Then Return Nothing
        Return String.Join("|", New String() {CStr(address.Key), address.Street1, address.City, address.State, address.Country, address.EmailAddress})
    End Function

    Public Function UpdateShipperStreet(ByVal name As String, ByVal street As String) As String
        Enter()
        ' Only the street changes. The result is read back through ShipperAddress, so it shows
        ' what the service returns after the update.
        Dim address As ShippingAddress = _service.GetShipperAddress(name)
        address.Street1 = street
        _service.UpdateShipperAddress(address)
        Return ShipperAddress(name)
    End Function

    ''' <summary>The store information's e-mail before and after the store's contact e-mail is updated.</summary>
    Public Function StoreEmailAfterUpdate(ByVal email As String) As String()
        Enter()
        Dim before As String = _service.GetStoreInformation().Email
        Dim address As ShippingAddress = _service.GetShipperAddress(String.Empty)
        address.EmailAddress = email
        _service.UpdateShipperAddress(address)
        Return New String() {before, _service.GetStoreInformation().Email}
    End Function

    Public Function Authorized(ByVal username As String, ByVal password As String) As String
        Enter()
        Try
            ' Any exception comes back as its message, so the caller sees either True, False or
            ' the error text.
            Return _service.Authorized(username, password).ToString()
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function

    Public Function ChangePassword(ByVal username As String, ByVal oldPassword As String, ByVal newPassword As String) As Boolean
        Enter()
        Return _service.ChangePassword(username, oldPassword, newPassword)
    End Function

    Public Function ChangePasswordError(ByVal username As String, ByVal oldPassword As String, ByVal newPassword As String) As String
        ' Enter is not called here because ChangePassword calls it.
        Try
            ChangePassword(username, oldPassword, newPassword)
            Return String.Empty
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function

    Public Function StoreLogin(ByVal username As String, ByVal password As String) As Boolean
        ' Logs in to the store directly, bypassing the service; a token that is not rejected means
        ' the password is accepted.
        Dim proxy As New P.WebServices3()
        proxy.Url = Bvc5Tests.HOST & "/bvc5/webservices3.asmx"
        Return Not proxy.Login(username, password).TokenRejected
    End Function
End Class
