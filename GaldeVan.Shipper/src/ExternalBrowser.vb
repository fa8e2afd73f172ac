Imports System.Environment

Public Class ExternalBrowser

	''' <summary>
	''' Opens url in the browser registered for HTTP, passing the URL as its argument; when no
	''' browser is found, it shell-executes the URL itself. The Process object is disposed right
	''' after Start, without waiting for the browser.
	''' </summary>
	Public Shared Sub Show(ByVal url As String)
		Using browserProcess As New Process()
			Dim strProgram As String = GetDefaultBrowser()
			browserProcess.StartInfo.UseShellExecute = True
			If strProgram = String.Empty Then
				browserProcess.StartInfo.FileName = url
			Else
				browserProcess.StartInfo.FileName = strProgram
				browserProcess.StartInfo.Arguments = url
			End If

			browserProcess.Start()
		End Using
	End Sub

	''' <summary>
	''' Returns the lowercased, unquoted executable path from the HTTP open command, cut after its
	''' last .exe, e.g. "c:\b\b.exe" -url "%1" gives c:\b\b.exe. An OS version below 5.1, a command
	''' with no .exe, or a registry error gives an empty string.
	''' </summary>
	Private Shared Function GetDefaultBrowser() As String
		Dim strTemp As String = String.Empty
		If OSVersion.Version.CompareTo(New Version("5.1.0.0")) > -1 Then
			'Win Xp or later
			Dim regkey As Microsoft.Win32.RegistryKey = Nothing

			'get the default browser path from the registry 
			Try
				regkey = Microsoft.Win32.Registry.ClassesRoot.OpenSubKey("HTTP\shell\open\command", False)
				'get default value of key 
				If Not regkey Is Nothing Then
					strTemp = regkey.GetValue(String.Empty).ToString().ToLower().Replace("""", "")
					If Not strTemp.EndsWith("exe") Then
						Dim exeIndex As Integer = strTemp.LastIndexOf(".exe")
						If exeIndex < 0 Then
							strTemp = String.Empty
						Else
							strTemp = strTemp.Substring(0, exeIndex + 4)
						End If
					End If
				End If
			Catch
			Finally
				If Not regkey Is Nothing Then
					regkey.Close()
				End If
			End Try
		End If

		Return strTemp
	End Function
End Class
