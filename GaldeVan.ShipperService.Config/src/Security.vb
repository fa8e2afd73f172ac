Imports System.Configuration
Imports System.Reflection
Imports GaldeVan.Licensing
Imports System.Web
Imports System.Web.Security

Public Class Authentication
	''' <summary>
	''' Template for the per-service assembly name. String.Format puts the ServiceType value's name
	''' in place of {0}, so the enum member's name has to match the assembly's name segment.
	''' </summary>
	Private Shared ASSEMBLYPATTERN As String = "GaldeVan.ShipperService.{0}"

	''' <summary>
	''' Encodes the password as UTF-8, takes its MD5 digest and returns it as Base64. The digest is
	''' always 16 bytes, so the result is always 24 characters ending in "==". A Nothing password
	''' makes GetBytes throw rather than return a hash.
	''' </summary>
	Public Shared Function GetPasswordHash(ByVal password As String) As String
		Dim bytes As Byte()
		Dim encoding As New System.Text.UTF8Encoding()
		Dim md5crypt As New System.Security.Cryptography.MD5CryptoServiceProvider()
		bytes = md5crypt.ComputeHash(encoding.GetBytes(password))

		Return Convert.ToBase64String(bytes, 0, bytes.Length)
	End Function
	'' Used if there was a chance of identical passwords for different users... but we avoid that
	Public Shared Function GetPasswordHash(ByVal salt As String, ByVal password As String) As String
		Return GetPasswordHash(salt + password)
	End Function

	'' GetShipperServiceIsTrial
	'' Perform a reflection to load the correct assembly and invoke the IsTrial method.
	Public Shared Function GetShipperServiceIsTrial(ByVal serviceType As ShipperServiceAccess.ServiceType) As Boolean
		' With no concrete service there is nothing to load, so the caller gets the trial answer.
		If serviceType = ShipperServiceAccess.ServiceType.Unknown Then Return True

		Try
			Dim confAssembly As [Assembly] = [Assembly].Load(String.Format(ASSEMBLYPATTERN, serviceType))
			' Passing True, True means a missing type throws instead of returning Nothing, and the
			' type name is matched ignoring case. Either way, failures end in the Catch below.
			Dim sharedConfigType As Type = confAssembly.GetType(String.Format("GaldeVan.ShipperService.{0}.ShipperService", serviceType), True, True)
			' EmptyTypes restricts the lookup to a constructor with no parameters. If there is
			' none, the result is Nothing, the Invoke below throws, and the method returns True.
			Dim svcConstructor As ConstructorInfo = sharedConfigType.GetConstructor(BindingFlags.Instance Or BindingFlags.Public, System.Type.DefaultBinder, System.Type.EmptyTypes, Nothing)
			Dim isTrial As MethodInfo = sharedConfigType.GetMethod("IsTrial")
			Dim t As Object = svcConstructor.Invoke(Nothing)
			' CBool throws if IsTrial returns something that cannot convert to Boolean. That also
			' lands in the Catch.
			Return CBool(isTrial.Invoke(t, Nothing))
		Catch ex As Exception
			' Any failure while loading, binding or calling counts as a trial.
			Return True
		End Try

	End Function

	''' <summary>
	''' Follows the same reflection path as GetShipperServiceIsTrial, but calls GetLicense. It
	''' returns Nothing for Unknown, for any load or call failure, or when the result is not an
	''' ExtendedLicense. The caller gets a disposable license and is responsible for disposing it,
	''' as GetShipperServiceSerialNumber does.
	''' </summary>
	Public Shared Function GetShipperServiceLicense(ByVal serviceType As ShipperServiceAccess.ServiceType) As ExtendedLicense

		If serviceType = ShipperServiceAccess.ServiceType.Unknown Then Return Nothing

		Try
			Dim confAssembly As [Assembly] = [Assembly].Load(String.Format(ASSEMBLYPATTERN, serviceType))
			Dim sharedConfigType As Type = confAssembly.GetType(String.Format("GaldeVan.ShipperService.{0}.ShipperService", serviceType), True, True)
			Dim svcConstructor As ConstructorInfo = sharedConfigType.GetConstructor(BindingFlags.Instance Or BindingFlags.Public, System.Type.DefaultBinder, System.Type.EmptyTypes, Nothing)
			Dim license As MethodInfo = sharedConfigType.GetMethod("GetLicense")
			Dim t As Object = svcConstructor.Invoke(Nothing)
			Return CType(license.Invoke(t, Nothing), ExtendedLicense)
		Catch ex As Exception
			Return Nothing
		End Try
	End Function

	'' Serial from the shipper service
	Public Shared Function GetShipperServiceSerialNumber(ByVal serviceType As ShipperServiceAccess.ServiceType) As String
		' Declared outside the Try so the Finally block can see it and dispose it.
		Dim integrationLicense As ExtendedLicense = Nothing
		Try
			' Nothing here covers Unknown, a failed load, or a missing license. All three yield an
			' empty serial number.
			integrationLicense = GetShipperServiceLicense(serviceType)
			If integrationLicense Is Nothing Then
				Return String.Empty
			End If
			' The serial number is read before Finally runs, so the value is captured before the
			' license is disposed.
			Return integrationLicense.SerialNumber
		Finally
			' Runs on every exit path, including an exception from reading SerialNumber, so the
			' license is always released once obtained.
			If Not integrationLicense Is Nothing Then
				integrationLicense.Dispose()
			End If
		End Try
	End Function

	''' <summary>
	''' Pairs the file version of the service assembly's file on disk with its AssemblyConfiguration
	''' text. Configuration stays empty when that attribute is absent.
	''' </summary>
	Public Shared Function GetShipperServiceVersion(ByVal serviceType As ShipperServiceAccess.ServiceType) As ExtendedFileVersionInfo
		If serviceType = ShipperServiceAccess.ServiceType.Unknown Then Return Nothing

		Try
			Dim assem As [Assembly] = [Assembly].Load(String.Format(ASSEMBLYPATTERN, serviceType))
			Dim retVal As New ExtendedFileVersionInfo()
			retVal.Version = System.Diagnostics.FileVersionInfo.GetVersionInfo(assem.Location)
			retVal.Configuration = String.Empty
			' Scans every assembly-level attribute. If more than one
			' AssemblyConfigurationAttribute were found, the last one would win.
			For Each current As Object In assem.GetCustomAttributes(False)
				If TypeOf current Is AssemblyConfigurationAttribute Then
					retVal.Configuration = CType(current, AssemblyConfigurationAttribute).Configuration
				End If
			Next
			Return retVal

		Catch ex As Exception
			' The exception is written to the ASP.NET trace only during a web request. Outside one
			' it is dropped, and Nothing is still returned.
			If Not HttpContext.Current Is Nothing Then
				HttpContext.Current.Trace.Warn("Authentication.GetShipperServiceVersion", ex.ToString())
			End If
			Return Nothing
		End Try
	End Function
End Class

''' <summary>
''' Marked Serializable so the instance can be kept in session state that has to serialize its
''' contents.
''' </summary>
<Serializable()> _
Public Class AdminUser
	Private _username As String
	Private _password As String

	''' <summary>
	''' Session key shared by GetAdminUser, SetAdminUser and DestroyAdminUser. All three read or
	''' write the same slot.
	''' </summary>
	Private Const KEY As String = "GaldeVan.ShipperService.Config"

	Public Sub New(ByVal username As String, ByVal password As String)
		_username = username
		_password = password
	End Sub

	Public ReadOnly Property UserName() As String
		Get
			Return _username
		End Get
	End Property

	Public ReadOnly Property Password() As String
		Get
			Return _password
		End Get
	End Property

	''' <summary>
	''' Returns Nothing outside a web request or when no user has been stored. CType throws if
	''' something other than an AdminUser sits under the key.
	''' </summary>
	Public Shared Function GetAdminUser() As AdminUser
		If HttpContext.Current Is Nothing Then Return Nothing
		Return CType(HttpContext.Current.Session(KEY), AdminUser)
	End Function

	''' <summary>
	''' Checks only that a stored user exists and that both its fields are non-empty; the
	''' credentials are not verified here. VB's = treats Nothing as equal to String.Empty, so
	''' Nothing fields also fail.
	''' </summary>
	Public Shared Function IsAuthenticated() As Boolean
		Dim user As AdminUser = GetAdminUser()
		If user Is Nothing Then Return False

		If user.UserName = String.Empty Then Return False
		If user.Password = String.Empty Then Return False

		Return True
	End Function

	''' <summary>
	''' A missing app setting comes back as Nothing, which VB's = also treats as empty. Both a
	''' missing and a blank setting fall back to the default name.
	''' </summary>
	Private Shared Function GetCookieName() As String
		Dim cookieName As String = ConfigurationSettings.AppSettings("ShipperService.AdminCookieName")
		If cookieName = String.Empty Then
			cookieName = "ShipperServiceAdmin"
		End If
		Return cookieName
	End Function

	''' <summary>
	''' Empties the remember-me cookie and dates it a year in the past, which tells the browser to
	''' delete it. Needs a current HttpContext.
	''' </summary>
	Public Shared Sub DestroyRememberMeCookie()
		Dim c As HttpCookie = HttpContext.Current.Response.Cookies(GetCookieName())
		If c Is Nothing Then c = HttpContext.Current.Request.Cookies(GetCookieName())

		If Not c Is Nothing Then
			c.Expires = [DateTime].Now.AddYears(-1)
			c.Value = String.Empty
			HttpContext.Current.Response.AppendCookie(c)
		End If
	End Sub

	''' <summary>
	''' Reads the remember-me cookie and decrypts it with the forms-authentication keys. A missing
	''' cookie, or a value that fails to decrypt (empty, altered or malformed), gives Nothing. The
	''' ticket's Expired flag is not checked here.
	''' </summary>
	Public Shared Function GetRememberMeTicket() As FormsAuthenticationTicket
		Dim c As HttpCookie = HttpContext.Current.Request.Cookies(GetCookieName())
		If c Is Nothing Then Return Nothing
		Try
			Return FormsAuthentication.Decrypt(c.Value)
		Catch ex As Exception
			Return Nothing
		End Try
	End Function

	''' <summary>
	''' Needs a user in session, or GetAdminUser() is Nothing and this line throws. The ticket is
	''' version 1, named after the user, issued now, valid for one day and persistent. It carries
	''' the session's stored password as its user data, which GetRememberMeTicket hands back later.
	''' </summary>
	Public Shared Sub SetRememberMeCookie()
		Dim authTicket As New FormsAuthenticationTicket(1, GetAdminUser().UserName, _
		   [DateTime].Now, [DateTime].Now.AddDays(1), True, _
		   GetAdminUser().Password, FormsAuthentication.FormsCookiePath)

		Dim cookieString As String = FormsAuthentication.Encrypt(authTicket)
		Dim authCookie As New HttpCookie(GetCookieName(), cookieString)

		' Keeps the cookie's lifetime equal to the ticket's one-day expiration.
		authCookie.Expires = authTicket.Expiration
		' The cookie path is "/" so it is sent for the whole site. The FormsCookiePath stored in
		' the ticket does not affect where the cookie goes.
		authCookie.Path = "/"
		HttpContext.Current.Response.AppendCookie(authCookie)
	End Sub

	''' <summary>
	''' Swallows every exception, for example when there is no current context or session, so it can
	''' be called unconditionally on logout.
	''' </summary>
	Public Shared Sub DestroyAdminUser()
		Try
			HttpContext.Current.Session(KEY) = Nothing
		Catch ex As Exception
		End Try
	End Sub


	''' <summary>
	''' Does nothing outside a web request. Otherwise it replaces whatever user was stored before.
	''' </summary>
	Public Shared Sub SetAdminUser(ByVal username As String, ByVal password As String)
		If HttpContext.Current Is Nothing Then Return
		HttpContext.Current.Session(KEY) = New AdminUser(username, password)
	End Sub
End Class
