Imports Microsoft.Win32
Imports System.Diagnostics.Debug
Imports System.Threading
Imports System.Runtime.InteropServices
Imports System.Security.Permissions
Imports System.IO
Imports System.Collections

''' <summary>
''' Shared helpers for running a single instance. A named mutex, plus a file lock on non-NT
''' platforms, detects another instance; OnExit releases the mutex; license files are copied beside
''' the executable.
''' </summary>
Public Class SingletonApp
	Private Shared _mutex As Mutex
	Private Shared _lock As FileStream
	Private Shared _license As System.ComponentModel.License = Nothing

	''' <summary>
	''' Runs only when the executable folder has no .lic file. It copies every .lic file from the
	''' first install location that has any, skipping names already present;
	''' UnauthorizedAccessException is ignored and other errors propagate.
	''' </summary>
	Private Shared Sub CopyLicenseFile()
		Try
			If Directory.GetFiles(Path.GetDirectoryName(Application.ExecutablePath), "*.lic").Length = 0 Then
				Dim installFolders() As String = GetInstallLocations()
				Dim licFolder As String
				For Each licFolder In installFolders
					If Directory.Exists(licFolder) AndAlso Directory.GetFiles(licFolder, "*.lic").Length > 0 Then
						Dim files() As String = Directory.GetFiles(licFolder, "*.lic")
						Dim i As Integer
						Dim destFileName As String, sourceFileName As String
						For i = 0 To files.Length - 1
							sourceFileName = files(i)
							destFileName = Path.Combine(Path.GetDirectoryName(Application.ExecutablePath), Path.GetFileName(sourceFileName))
							If Not File.Exists(destFileName) Then
								File.Copy(sourceFileName, destFileName)
							End If
						Next
						Exit For
					End If
				Next
			End If
		Catch ex As UnauthorizedAccessException
		End Try
	End Sub

	Private Shared Function GetInstallLocations() As String()
		Dim alValues As New ArrayList
		Dim folder As String
		' InstallLocation values of subkeys whose names start with Shipper come first, then the
		' three default folders, so CopyLicenseFile prefers registered installs. The defaults are
		' added even when the key is missing.
		Using key As RegistryKey = Registry.CurrentUser.OpenSubKey("Software\GaldeVan\", False)
			If Not key Is Nothing AndAlso key.GetSubKeyNames().Length > 0 Then
				Dim shipperKey As String
				Dim subKeyNames() As String = key.GetSubKeyNames()
				For Each shipperKey In subKeyNames
					If shipperKey.StartsWith("Shipper") Then
						Using sk As RegistryKey = key.OpenSubKey(shipperKey, False)
							If Not sk Is Nothing Then
								Dim installLocation As String = sk.GetValue("InstallLocation", String.Empty).ToString
								If installLocation <> String.Empty Then
									alValues.Add(installLocation)
								End If
							End If
						End Using
					End If
				Next
			End If

			'check for the default install locations
			'1.2
			folder = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles), "GaldeVan")
			alValues.Add(Path.Combine(folder, "Shipper 1.2" & Path.DirectorySeparatorChar))
			'1.0
			'1.1
			folder = Path.Combine(Environment.GetFolderPath(System.Environment.SpecialFolder.MyDocuments), "My Applications")
			folder = Path.Combine(folder, "GaldeVan")
			alValues.Add(Path.Combine(folder, "Shipper for UPS 1.0" & Path.DirectorySeparatorChar))
			alValues.Add(Path.Combine(folder, "Shipper 1.1" & Path.DirectorySeparatorChar))
			Return DirectCast(alValues.ToArray(GetType(String)), String())
		End Using
	End Function

	''' <summary>
	''' Creates the named mutex without owning it, then tries to take it with a zero timeout; True
	''' means this process now owns it and no other instance holds it.
	''' </summary>
	Private Shared Function IsFirstInstance() As Boolean
		' Try to open existing mutex.
		_mutex = New Mutex(False, String.Format("{0} Mutex", Application.ProductName))
		If Environment.OSVersion.Platform <> PlatformID.Win32NT Then
			' Mono keeps a named mutex within its process: a lock on a file holds across processes.
			_lock = New FileStream(Path.Combine(Path.GetTempPath(), String.Format("{0} Mutex {1}", Application.ProductName, Environment.UserName)), FileMode.OpenOrCreate, FileAccess.ReadWrite, FileShare.ReadWrite)
			Try
				_lock.Lock(0, 1)
			Catch ex As IOException
				Return False
			End Try
		End If

		Return _mutex.WaitOne(TimeSpan.Zero, False)

	End Function

	''' <summary>
	''' ReleaseMutex throws unless the calling thread owns the mutex, so this handler belongs only
	''' after IsFirstInstance returned True, on that same thread.
	''' </summary>
	Private Shared Sub OnExit(ByVal sender As Object, ByVal e As EventArgs)
		_mutex.ReleaseMutex()
		_mutex.Close()
	End Sub

	''' <summary>
	''' Ignores exceptions whose text matches the listed benign messages and turns the Win32-mode
	''' CreateCompatibleDIB error into an ApplicationException with guidance for the user. All other
	''' exceptions are published.
	''' </summary>
	Private Shared Sub ThreadExceptionHandler(ByVal sender As Object, ByVal e As Threading.ThreadExceptionEventArgs)
		Dim msg As String = e.Exception.Message
		If Not msg.StartsWith("Unable to get the window handle for the 'AxWebBrowser'") AndAlso msg.IndexOf("The operation completed successfully") <= -1 AndAlso _
		e.Exception.ToString().IndexOf("CreateCompatibleDIB: The operation completed successfully") <= -1 Then
			If e.Exception.ToString().IndexOf("CreateCompatibleDIB: This function is only valid in Win32 mode") > -1 Then
				Throw New ApplicationException("Shipper does not run correctly on your version of Windows. Please install all critical updates and then try again.")
			Else
				MyExceptionManager.Publish(e.Exception)
			End If
		End If
	End Sub
End Class
