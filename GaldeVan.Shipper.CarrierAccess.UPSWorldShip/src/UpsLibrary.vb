' Locates and reads the UPS WorldShip installation through its INI files, and maintains the
' import/export mapping files the integration relies on. Lookups chain: GetUpsWorldShipIniPath
' finds the INI in %WINDIR%, GetUPSPath and GetUPSNetPath read the install and network folders
' from it, and the SHIPMAIN, SHIPUSER, executable and mapping-file methods build on those folders.
' Each file lookup tries the newer name first and falls back to the older one. Failures surface as
' CarrierException carrying the caller's guid. All INI reads go through a private
' GetPrivateProfileString that uses kernel32 on Windows and parses the file itself elsewhere.
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Text
Imports GaldeVan.Shipper.DataAccess

Public Class UPSLibrary
	
#Region "Public Enumerations"
	
	''' <summary>
	''' Returned by GetUPSApplicationType from the first word of the ApplicationType setting.
	''' </summary>
	Public Enum UPSApplicationType
		LANAdministratorPC = 0
		RemotePC = 1
		StandalonePC = 2
	End Enum
	
#End Region
	
#Region "Private Declarations"
	
	''' <summary>
	''' Called only on Win32NT platforms, from the wrapper below.
	''' </summary>
	<DllImport("kernel32.dll", EntryPoint:="GetPrivateProfileString", SetLastError:=True)> _
	Private Shared Function Kernel32GetPrivateProfileString(lpAppName As String, lpKeyName As String, lpDefault As String, lpReturnedString As StringBuilder, nSize As Integer, lpFileName As String) As Integer
	End Function

	''' <summary>
	''' The profile API on Windows. Elsewhere (no kernel32) the INI file is read here the same way:
	''' a bare file name is looked up in %WINDIR%, section and key names match in any case, and
	''' lpDefault is returned when the key is missing.
	''' </summary>
	Private Shared Function GetPrivateProfileString(lpAppName As String, lpKeyName As String, lpDefault As String, lpReturnedString As StringBuilder, nSize As Integer, lpFileName As String) As Integer
		If Environment.OSVersion.Platform = PlatformID.Win32NT Then
			Return Kernel32GetPrivateProfileString(lpAppName, lpKeyName, lpDefault, lpReturnedString, nSize, lpFileName)
		End If
		Dim value As String = lpDefault
		' A path whose file name is the whole string is bare, so UPSWSHIP.INI becomes
		' %WINDIR%\UPSWSHIP.INI. This matters because GetUpsWorldShipIniPath returns only a base
		' name.
		If System.IO.Path.GetFileName(lpFileName) = lpFileName Then lpFileName = System.IO.Path.Combine(Environment.GetEnvironmentVariable("WINDIR"), lpFileName)
		If File.Exists(lpFileName) Then
			Dim section As String = String.Empty
			For Each line As String In File.ReadAllLines(lpFileName)
				line = line.Trim()
				Dim equals As Integer = line.IndexOf("="c)
				' Section headers are tested before keys, so a bracketed line containing = still
				' changes the section. Lines before any header count as the empty section.
				If line.StartsWith("[") AndAlso line.EndsWith("]") Then
					section = line.Substring(1, line.Length - 2).Trim()
				ElseIf equals > 0 AndAlso String.Compare(section, lpAppName, True) = 0 AndAlso String.Compare(line.Substring(0, equals).Trim(), lpKeyName, True) = 0 Then
					value = line.Substring(equals + 1).Trim()
					' The first matching key wins; later duplicates are ignored.
					Exit For
				End If
			Next
		End If
		' Truncates to nSize - 1 characters, leaving room for the terminator the native call
		' reserves. With nSize 1000, at most 999 characters come back, and the return value is the
		' copied length.
		If value.Length > nSize - 1 Then value = value.Substring(0, nSize - 1)
		lpReturnedString.Length = 0
		lpReturnedString.Append(value)
		Return value.Length
	End Function

	''' <summary>
	''' Written by InstallMappingFiles and deleted by UninstallMappingFiles; each name with the
	''' namespace prefix is also its embedded resource name.
	''' </summary>
	Private Shared MappingFiles() As String = { _
		"From Shipper.dat", _
		"To Shipper.dat" _
	}
	
	''' <summary>
	''' Older file names that UninstallMappingFiles deletes but nothing installs.
	''' </summary>
	Private Shared OldMappingFiles() As String = { _
		"From Shipper by Key.dat", _
		"From Shipper by Order.dat" _
	}
	
#End Region

#Region "Public Methods"

	''' <summary>
	''' The auto-export map is preferred; the end-of-day map is used only when auto export is off or
	''' its path is blank. on_off is reused for the second flag, and path is read only when a flag
	''' is exactly 1. For example, enableAutoExport=0 and enableEODExport=1 with activeExportMap set
	''' returns that map's path.
	''' </summary>
	Public Shared Function GetExportMapping(guid As String) As String

		Dim on_off, path As StringBuilder
		on_off = New StringBuilder(1000)
		path = New StringBuilder(1000)
		
		GetPrivateProfileString("Database", "enableAutoExport", "0", on_off, 1000, GetShipMainIniPath(guid))
		If on_off.ToString = "1" Then
			GetPrivateProfileString("Database", "autoExportMap", String.Empty, path, 1000, GetShipMainIniPath(guid))
		End If
		If path.ToString = String.Empty Then
			GetPrivateProfileString("Database", "enableEODExport", "0", on_off, 1000, GetShipMainIniPath(guid))
			If on_off.ToString = "1" Then
				GetPrivateProfileString("Database", "activeExportMap", String.Empty, path, 1000, GetShipMainIniPath(guid))
			End If
		End If

		' Empty means no export map is active; a configured path that does not exist throws
		' FileNotFoundException.
		If path.ToString = String.Empty Then
			Return String.Empty

		Else
			If File.Exists(path.ToString) Then
				Return path.ToString
			Else
				Throw New System.IO.FileNotFoundException( _
					String.Format( _
						"Export mapping file ""{0}"" is missing.", _
						path.ToString _
					) _
				)
			End If
		End If
		
	End Function
	
	''' <summary>
	''' Unlike the export map, this reads the SHIPUSER INI and has one source: activeImportMap, read
	''' only when enableKeyedImport is 1.
	''' </summary>
	Public Shared Function GetImportMapping(guid As String) As String
		Dim imex_ini_path As String = GetShipUserIniPath(guid)
		Dim on_off, path As StringBuilder
		on_off = New StringBuilder(1000)
		path = New StringBuilder(1000)
				
		GetPrivateProfileString("Database", "enableKeyedImport", "0", on_off, 1000, imex_ini_path)
		If on_off.ToString = "1" Then
			GetPrivateProfileString("Database", "activeImportMap", String.Empty, path, 1000, imex_ini_path)
		End If
				
		If path.ToString = String.Empty Then
			Return String.Empty
		Else
			If File.Exists(path.ToString) Then
				Return path.ToString
			Else
				Throw New System.IO.FileNotFoundException( _
					String.Format( _
						"Import mapping file ""{0}"" is missing.", _
						path.ToString _
					) _
				)
			End If
		End If
		
	End Function
	
	''' <summary>
	''' The setting defaults to Standalone PC, so a missing key yields StandalonePC. Only the first
	''' space-separated word is compared, lower-cased: LAN Administrator PC gives lan and so
	''' LANAdministratorPC. Any other word throws.
	''' </summary>
	Public Shared Function GetUPSApplicationType(guid As String) As UPSApplicationType
		Dim wsOptions As New StringBuilder(500)
		GetPrivateProfileString( _
			"Configuration", _
			"ApplicationType", _
			"Standalone PC", _
			wsOptions, _
			wsOptions.Capacity, _
			UPSLibrary.GetShipUserIniPath(guid) _
		)
		
		Dim strArray As String() = wsOptions.ToString.Split(" "c)
		Dim appType As String = strArray(0).ToLower
		If appType = "lan" Then Return UPSApplicationType.LANAdministratorPC
		If appType = "remote" Then Return UPSApplicationType.RemotePC
		If appType = "standalone" Then Return UPSApplicationType.StandalonePC
		
		Throw New CarrierException(guid, String.Format("UPS WorldShip® must be installed before you can enable the interface. [Unknown UPS configuration detected: {0}.]", wsOptions.ToString))
	End Function
	
	''' <summary>
	''' Reads NetPath from [Config] in the WorldShip INI; an empty value, including a missing key,
	''' throws.
	''' </summary>
	Public Shared Function GetUPSNetPath(guid As String) As String
		
		Dim buffer As New StringBuilder(1000)
		GetPrivateProfileString( _
			"Config", _
			"NetPath", _
			"", _
			buffer, _
			buffer.Capacity, _
			UPSLibrary.GetUpsWorldShipIniPath(guid) _
		)
		If buffer.ToString = String.Empty Then
			Throw New CarrierException(guid, "UPS WorldShip® must be installed before you can enable the interface. [UPS WorldShip® net path not found.]")
		Else
			Return buffer.ToString
		End If
		
	End Function
	
	''' <summary>
	''' Same as GetUPSNetPath but for the Path key: the install folder that holds the executable and
	''' the SHIPUSER INI.
	''' </summary>
	Public Shared Function GetUPSPath(guid As String) As String
		
		Dim buffer As New StringBuilder(1000)
		GetPrivateProfileString( _
			"Config", _
			"Path", _
			"", _
			buffer, _
			buffer.Capacity, _
			UPSLibrary.GetUpsWorldShipIniPath(guid) _
		)
		If buffer.ToString = String.Empty Then
			Throw New CarrierException(guid, "UPS WorldShip® must be installed before you can enable the interface. [UPS WorldShip® path not found.]")
		Else
			Return buffer.ToString
		End If
		
	End Function
	
	''' <summary>
	''' The target folder is NetPath\ImpExp\Shipment, so a net path of C:\UPS\WSTD gives
	''' C:\UPS\WSTD\ImpExp\Shipment. The folder is created if it is absent.
	''' </summary>
	Public Shared Sub InstallMappingFiles(guid As String)
		
		Dim mdir As String = System.IO.Path.Combine( _
			System.IO.Path.Combine( _
				UPSLibrary.GetUPSNetPath(guid), _
				"ImpExp" _
			), _
			"Shipment" _
		)
		
		' Tracks the file being processed so the error message can name it.
		Dim mappingFile As String = String.Empty
		Try
			If Not (System.IO.Directory.Exists(mdir)) Then
				System.IO.Directory.CreateDirectory(mdir)
			End If
		Catch ex As Exception
			Throw New CarrierException( _
				guid, _
				"Could not create UPS WorldShip import/export mapping directory." _
			)
		End Try
		
		Dim mappingFileName As String
		Dim existingText As String
		Dim newText As String
		Dim fileReader As System.IO.StreamReader = Nothing
		Dim resourceStream As System.IO.Stream
		Dim resourceReader As System.IO.StreamReader = Nothing
		Dim fileStream As System.IO.FileStream
		Try
			For Each mappingFileName In MappingFiles

				mappingFile = System.IO.Path.Combine(mdir, mappingFileName)
				existingText = String.Empty
				' A missing file leaves existingText empty, so a non-empty resource will differ and be
				' written.
				If File.Exists(mappingFile) Then
					fileStream = File.OpenRead(mappingFile)
					Try
						If fileStream IsNot Nothing Then
							fileReader = New System.IO.StreamReader(fileStream)
							existingText = fileReader.ReadToEnd
						End If
					Finally
						If fileReader IsNot Nothing Then
							fileReader.Close()
							fileReader = Nothing
						End If
						If fileStream IsNot Nothing Then
							fileStream.Close()
							fileStream = Nothing
						End If
					End Try
				End If
			
				newText = String.Empty
				resourceStream = System.Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream( _
					"GaldeVan.Shipper.CarrierAccess.UPSWorldShip." & mappingFileName _
				)
				Try
					If resourceStream IsNot Nothing Then
						resourceReader = New System.IO.StreamReader(resourceStream)
					End If
					newText = resourceReader.ReadToEnd
				
					' A file is rewritten only when its text differs from the embedded resource,
					' so an unchanged file is left alone. After writing, the file's existence is
					' checked.
					If newText <> existingText Then
						CustomInstallerLibrary.CreateFile(resourceStream, mappingFile, Nothing)
						If Not File.Exists(mappingFile) _
							Then Throw New IO.IOException("Could not create mapping file.")
					End If
				
				Finally
					If resourceReader IsNot Nothing Then
						resourceReader.Close()
						resourceReader = Nothing
					End If
					If resourceStream IsNot Nothing Then
						resourceStream.Close()
						resourceStream = Nothing
					End If
				End Try
			Next
		Catch ex As Exception
			Throw New CarrierException(guid, String.Format( _
				"An error occurred while creating the mapping file '{0}'. [{1}]", _
				mappingFile, _
				ex.Message _
			), ex)
		End Try
		
	End Sub
		
	''' <summary>
	''' Looks in the network folder, preferring wstdSHIPMAIN.INI over SHIPMAIN.INI, and returns the
	''' full path.
	''' </summary>
	Public Shared Function GetShipMainIniPath(guid As String) As String
	
		Dim basename As String = "wstdSHIPMAIN.INI"
		Dim path As String = System.IO.Path.Combine(UPSLibrary.GetUPSNetPath(guid), basename)
		
		If Not File.Exists(path) Then
		
			basename = "SHIPMAIN.INI"
			path = System.IO.Path.Combine(UPSLibrary.GetUPSNetPath(guid), basename)
			If Not File.Exists(path) Then
				Throw New CarrierException(guid, "UPS WorldShip® must be installed before you can enable the interface. [SHIPMAIN.INI and wstdSHIPMAIN.INI do not exist.]")
			End If
		
		End If

		Return path
		
	End Function

	''' <summary>
	''' Prefers WORLDSHIPTD.EXE over SHIPUPS.EXE in the install folder and requires product major
	''' version 7 or higher. It returns the product version with commas turned into dots, so
	''' 8,0,12,0 becomes 8.0.12.0.
	''' </summary>
	Public Shared Function GetShipUpsVersion(guid As String) As String
	
		Dim parentdir As String = UPSLibrary.GetUPSPath(guid)
		Dim exeName As String = "WORLDSHIPTD.EXE"
		Dim path As String = System.IO.Path.Combine(parentdir, exeName)
		
		If Not File.Exists(path) Then
		
			exeName = "SHIPUPS.EXE"
			path = System.IO.Path.Combine(parentdir, exeName)
			If Not File.Exists(path) Then
				Throw New CarrierException(guid, "UPS WorldShip® must be installed before you can enable the interface. [ShipUps.exe and WorldShipTD.exe do not exist.]")
			End If
		
		End If
		
		Dim versionInfo As FileVersionInfo
		Try
			versionInfo = FileVersionInfo.GetVersionInfo(path)
		Catch ex As Exception
			Throw New CarrierException(guid, String.Format( _
				"UPS WorldShip® must be installed before you can enable the interface. [Can not read file version information from {0}.]", _
				exeName _
			))
		End Try

		If versionInfo.ProductMajorPart < 7 Then
			Throw New CarrierException(guid, String.Format( _
				"UPS WorldShip® version 7 or higher must be installed before you can enable the interface. Please install UPS WorldShip® version 7 or higher. [Found version {0}.]", _
				versionInfo.ProductVersion.Replace(","c, "."c) _
			))
		End If
		Return versionInfo.ProductVersion.Replace(","c, "."c)

	End Function
			
	''' <summary>
	''' Looks in the install folder rather than the network folder, preferring wstdSHIPUSER.INI.
	''' </summary>
	Public Shared Function GetShipUserIniPath(guid As String) As String
	
		Dim basename As String = "wstdSHIPUSER.INI"
		Dim path As String = System.IO.Path.Combine(UPSLibrary.GetUPSPath(guid), basename)
	
		If Not File.Exists(path) Then
			
			basename = "SHIPUSER.INI"
			path = System.IO.Path.Combine(UPSLibrary.GetUPSPath(guid), basename)
			If Not File.Exists(path) Then
				Throw New CarrierException(guid, "UPS WorldShip® must be installed before you can enable the interface. [SHIPUSER.INI and wstdSHIPUSER.INI do not exist.]")
			End If
			
		End If
		
		Return path
		
	End Function
	
	''' <summary>
	''' Only existence is checked against %WINDIR%. The bare base name is returned, and the profile
	''' reader resolves it back to %WINDIR%.
	''' </summary>
	Public Shared Function GetUpsWorldShipIniPath(guid As String) As String
	
		Dim basename As String = "wstdUPSWSHIP.INI"
		Dim path As String = System.IO.Path.Combine( _
			System.Environment.GetEnvironmentVariable("WINDIR"), basename _
		)
		
		If Not File.Exists(path) Then
			
			basename = "UPSWSHIP.INI"
			path = System.IO.Path.Combine( _
				System.Environment.GetEnvironmentVariable("WINDIR"), basename _
			)
			If Not File.Exists(path) Then
				Throw New CarrierException(guid, "UPS WorldShip® must be installed before you can enable the interface. [UPSWSHIP.INI and wstdUPSWSHIP.INI do not exist.]")
			End If
			
		End If
			
		Return basename
		
	End Function

	''' <summary>
	''' Deletes both current and old mapping file names from NetPath\ImpExp\Shipment, skipping
	''' absent files. The first failed delete stops the loops and is wrapped in CarrierException
	''' naming that file.
	''' </summary>
	Public Shared Sub UninstallMappingFiles(guid As String)
		
		Dim mdir As String = System.IO.Path.Combine( _
			System.IO.Path.Combine( _
				UPSLibrary.GetUPSNetPath(guid), _
				"ImpExp" _
			), _
			"Shipment" _
		)
		
		Dim mappingFile As String = String.Empty
		
		Try
			Dim mappingFileName As String
			Dim oldMappingFileName As String
			For Each mappingFileName In MappingFiles
				mappingFile = System.IO.Path.Combine(mdir, mappingFileName)
				If File.Exists(mappingFile) Then
					System.IO.File.Delete(mappingFile)
				End If
			Next
			For Each oldMappingFileName In OldMappingFiles
				mappingFile = System.IO.Path.Combine(mdir, oldMappingFileName)
				If File.Exists(mappingFile) Then
					System.IO.File.Delete(mappingFile)
				End If
			Next
		Catch ex As Exception
			Throw New CarrierException(guid, String.Format( _
				"An error occurred while removing the mapping file '{0}'. [{1}]", _
				mappingFile, _
				ex.Message _
			), ex)
		End Try
		
	End Sub
		
#End Region
	
End Class
