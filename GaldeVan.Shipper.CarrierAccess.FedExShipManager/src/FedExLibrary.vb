' Finds the FedEx Integration Assistant install folder in the local machine registry and keeps the
' mapping profiles in its Profiles subfolder matched to copies embedded in this assembly. Install
' and uninstall both start with GetIntegrationPath. A missing or empty install location therefore
' stops them with a CarrierException before any file is touched. Install writes a profile only
' when its content differs from the embedded copy, while uninstall deletes both current and old
' profile names.
Imports System.IO
Imports System.Reflection
Imports System.Xml
Imports GaldeVan.Shipper.CarrierAccess
Imports GaldeVan.Shipper.DataAccess
Imports SS = GaldeVan.Shipper.DataAccess.ShipperService
Imports Microsoft.Win32

Public Class FedExLibrary
	''' <summary>
	''' Profile names that install writes; each must also exist as an embedded resource under the
	''' namespace prefix used below.
	''' </summary>
	Private Shared MappingFiles() As String = {"FromShipper.xml", "FromShipperByBatch.xml"}
	''' <summary>
	''' Profile names that install never writes but uninstall still deletes.
	''' </summary>
	Private Shared OldMappingFiles() As String = {"FromShipperByKey.xml", "FromShipperByOrder.xml"}
	Public Shared Function GetIntegrationPath(ByVal guid As String) As String

		Dim regkey As RegistryKey = Nothing

		Try
			' Opened read-only, and the Finally block closes the key on every path, including the
			' throws below.
			regkey = Registry.LocalMachine.OpenSubKey("Software\FedEx Services\FedEx Integration\Assistant", False)
			If regkey Is Nothing Then
				Throw New CarrierException(guid, "FedEx Ship Manager must be installed before you can enable the interface. [FedEx Integration Assistance install location not found.]")
			End If

			' A missing value falls back to an empty string, so it reaches the empty-location
			' check instead of failing on ToString.
			Dim installDirectory As String = regkey.GetValue("InstallDirectory", String.Empty).ToString()
			If installDirectory = String.Empty Then
				Throw New CarrierException(guid, "FedEx Ship Manager must be installed before you can enable the interface. [FedEx Integration Assistance install location is empty.]")
			ElseIf Not Directory.Exists(installDirectory) Then
				Throw New CarrierException(guid, "FedEx Ship Manager must be installed before you can enable the interface. [FedEx Integration Assistance install location is missing.]")
			End If

			Return installDirectory
		Finally
			If Not regkey Is Nothing Then
				regkey.Close()
			End If
		End Try

	End Function

	Public Shared Sub InstallMappingFiles(ByVal guid As String)

		Dim profilespath As String = Path.Combine(GetIntegrationPath(guid), "Profiles")
		' Kept outside the loop so the catch below can name the profile that was being handled
		' when the failure occurred.
		Dim filePath As String = String.Empty

		Try
			If Not Directory.Exists(profilespath) Then
				Directory.CreateDirectory(profilespath)
			End If
		Catch e As Exception
			Throw New CarrierException(guid, "Could not create FedEx Ship Manager Integration Profiles directory.")
		End Try

		Try
			For Each mappingFile As String In MappingFiles
				filePath = Path.Combine(profilespath, mappingFile)
				Dim oldContents As String = String.Empty
				' When no profile exists yet, oldContents stays empty, so any non-empty embedded
				' profile counts as different and gets written.
				If File.Exists(filePath) Then
					Using stream As FileStream = File.OpenRead(filePath)
						If Not stream Is Nothing Then
							Dim reader As New StreamReader(stream)
							oldContents = reader.ReadToEnd()
						End If
					End Using
				End If

				Dim newContents As String = String.Empty
				Using stream As Stream = _
					Assembly.GetExecutingAssembly().GetManifestResourceStream( _
					"GaldeVan.Shipper.CarrierAccess.FedExShipManager." & mappingFile)


					Dim reader As StreamReader = Nothing
					If Not stream Is Nothing Then
						reader = New StreamReader(stream)
					End If
					newContents = reader.ReadToEnd()

					' A profile whose content is unchanged is left alone, so repeated installs do
					' not rewrite it.
					If Not newContents = oldContents Then
						CustomInstallerLibrary.CreateFile( _
						 stream, _
						 filePath, _
						 Nothing)
						' Checks the result on disk; a missing file becomes an IOException and is
						' reported through the catch below.
						If Not File.Exists(filePath) Then
							Throw New IOException("Could not create integration profile.")
						End If
					End If
				End Using 'stream
			Next
		Catch e As Exception
			' Any failure in the loop is wrapped with the file path and original message, and the
			' original exception is kept as the inner one.
			Throw New CarrierException( _
			 guid, _
			 String.Format("An error occurred while creating the mapping file '{0}'. [{1}]", filePath, e.Message), _
			 e)
		End Try
	End Sub

	Public Shared Sub UninstallMappingFiles(ByVal guid As String)

		Dim profilespath As String = Path.Combine(GetIntegrationPath(guid), "Profiles")
		Dim filePath As String = String.Empty

		Try

			For Each mappingFile As String In MappingFiles
				filePath = Path.Combine(profilespath, mappingFile)
				' Absent profiles are skipped, so uninstalling twice, or before any install, does
				' not fail.
				If File.Exists(filePath) Then
					File.Delete(filePath)
				End If
			Next

			For Each mappingFile As String In OldMappingFiles
				filePath = Path.Combine(profilespath, mappingFile)
				If File.Exists(filePath) Then
					File.Delete(filePath)
				End If
			Next

		Catch e As Exception
			Throw New CarrierException( _
			 guid, _
			 String.Format("An error occurred while removing the mapping file '{0}'. [{1}]", filePath, e.Message), _
			 e)
		End Try

	End Sub

End Class
