Imports System.Reflection.Assembly
Imports System.IO
Imports System.Windows.Forms
Imports System.Net
Imports System.Configuration

Public Class Versions

	Private Shared _availableShipperVersion As Version = Nothing
	Private Shared _description As String = String.Empty
	Private Shared _downloadUri As Uri = Nothing
	Private Shared _moreInfoUri As Uri = Nothing

	''' <summary>
	''' Fetches the published version and, when it is newer than the executing assembly, shows the
	''' update dialog and saves the auto-check choice. Returns True only if the user answered Yes
	''' and launching the browser did not throw.
	''' </summary>
	Public Shared Function CheckForUpdates(ByVal owner As IWin32Window) As Boolean
		Dim availableVersion As Version = Versions.GetAvailableShipperVersion()

		If Not availableVersion Is Nothing Then
			Dim currentVersion As Version = System.Reflection.Assembly.GetExecutingAssembly().GetName().Version
			If currentVersion.CompareTo(availableVersion) < 0 Then
				Dim shipperConfig As Config.ShipperConfiguration = Nothing
				' Errors in the dialog or in saving the config are swallowed. If ShowDialog never
				' returned, results keeps its zero default, DialogResult.None, and no download
				' starts.
				Dim results As DialogResult = Nothing
				Try
					shipperConfig = Config.ShipperConfiguration.Instance
					Dim updateForm As New UpdateAvailable(_description, _moreInfoUri)
					updateForm.AutoCheck.Checked = shipperConfig.CheckForUpdates
					results = updateForm.ShowDialog()
					shipperConfig.CheckForUpdates = updateForm.AutoCheck.Checked
					updateForm.Dispose()
					shipperConfig.Save()
				Catch
				End Try

				If results = DialogResult.Yes Then
					Try
						If Not _downloadUri Is Nothing Then
							ExternalBrowser.Show(_downloadUri.ToString())
						Else
							ExternalBrowser.Show("http://www.vendor.example/downloads.aspx")
						End If
						Return True
					Catch
						If owner Is Nothing Then
							MessageBox.Show("The new version can be downloaded from " + _
								"http://vendor.example/downloads.aspx", "Shipper", MessageBoxButtons.OK, MessageBoxIcon.Information)
						Else
							MessageBox.Show(owner, "The new version can be downloaded from " + _
								"http://vendor.example/downloads.aspx", "Shipper", MessageBoxButtons.OK, MessageBoxIcon.Information)
						End If
					End Try
				End If
			Else
				' A Nothing owner marks a silent check: these notices appear only when an owner is
				' given.
				If Not owner Is Nothing Then
					MessageBox.Show(owner, "Shipper is up-to-date.", Application.ProductName, MessageBoxButtons.OK)
				End If
			End If
		Else
			If Not owner Is Nothing Then
				MessageBox.Show(owner, "No update available.", Application.ProductName, MessageBoxButtons.OK)
			End If
		End If

		Return False
	End Function

	''' <summary>
	''' Reads up to four lines from the URL in the app setting Shipper.VersionUrl: version, download
	''' URI, more-info URI and description URI. Each line is parsed on its own, so one bad or
	''' missing line only blanks that field.
	''' </summary>
	Private Shared Function GetAvailableShipperVersion() As Version
		Dim uriFilePath As Uri = Nothing
		Dim request As HttpWebRequest = Nothing
		Dim response As HttpWebResponse = Nothing
		Dim reader As StreamReader = Nothing


		' The shared fields are not reset here, so when a request fails they keep the values from
		' any earlier call in this process.
		Try
			request = CType(WebRequest.Create(ConfigurationSettings.AppSettings("Shipper.VersionUrl")), HttpWebRequest)
			' With redirects off, a redirect reply never yields OK, so nothing is parsed; the 4000
			' ms timeout bounds each request.
			request.AllowAutoRedirect = False
			request.Credentials = CredentialCache.DefaultCredentials
			request.Timeout = 4000
			response = CType(request.GetResponse, HttpWebResponse)

			If response.StatusCode = HttpStatusCode.OK Then
				reader = New StreamReader(response.GetResponseStream)
				Try
					_availableShipperVersion = New Version(reader.ReadLine)
				Catch
					_availableShipperVersion = Nothing
				End Try
				Try
					_downloadUri = New Uri(reader.ReadLine)
				Catch
					_downloadUri = Nothing
				End Try
				Try
					_moreInfoUri = New Uri(reader.ReadLine)
				Catch
					_moreInfoUri = Nothing
				End Try
				Try
					uriFilePath = New Uri(reader.ReadLine)
				Catch
					uriFilePath = Nothing
				End Try
			End If
		Catch
		Finally
			If Not reader Is Nothing Then
				reader.Close()
				reader = Nothing
			End If
			If Not response Is Nothing Then
				response.Close()
				response = Nothing
			End If

		End Try

		' The whole body of the description file becomes _description; a failed request leaves the
		' earlier text unchanged.
		If Not uriFilePath Is Nothing Then
			Try
				request = CType(WebRequest.Create(uriFilePath), HttpWebRequest)
				request.Credentials = CredentialCache.DefaultCredentials
				request.Timeout = 4000
				request.AllowAutoRedirect = False
				response = CType(request.GetResponse, HttpWebResponse)

				If response.StatusCode = HttpStatusCode.OK Then
					reader = New StreamReader(response.GetResponseStream)
					Try
						_description = reader.ReadToEnd
					Catch
						_description = String.Empty
					End Try
				End If
			Catch
			Finally
				If Not reader Is Nothing Then
					reader.Close()
					reader = Nothing
				End If
				If Not response Is Nothing Then
					response.Close()
					response = Nothing
				End If
			End Try
		End If

		If _description = String.Empty AndAlso Not _availableShipperVersion Is Nothing Then
			_description = "Version " + _availableShipperVersion.ToString() + " is available."
		End If

		Return _availableShipperVersion
	End Function
End Class
