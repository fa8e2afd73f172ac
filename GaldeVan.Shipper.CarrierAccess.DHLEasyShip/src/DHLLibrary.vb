' Turns the CustomerDB module of the DHL EasyShip Connect configuration on or off, and installs or
' removes the mapping files that DHL DB Connect reads. GetEasyShipIntegrationPath finds the "cfg"
' folder through the product's uninstall registry key. EnableDBConnect and DisableDBConnect edit
' dhlClient.cfg in that folder and save it only when a value changed. GetDBIntegrationPath finds
' the DB Connect folder through its COM ProgID, or through the class registration where COM is
' missing. InstallMappingFiles and UninstallMappingFiles write or delete every MappingFiles entry
' under that folder.
Imports System.IO
Imports System.Xml
Imports Microsoft.Win32
Imports GaldeVan.Shipper.DataAccess.CustomInstallerLibrary

''' <summary>
''' All members are Shared and keep no state between calls. Each guid parameter is used only to
''' build the CarrierException thrown on failure.
''' </summary>
Public Class DHLLibrary

    ''' <summary>
    ''' The first entry belongs in the DB Connect folder itself, and the rest go in one subfolder.
    ''' InstallMappingFiles takes the mapping folder from the first entry that has a folder.
    ''' UninstallMappingFiles tries to remove that folder after each file, so it goes only once it
    ''' holds no files. The names are written with "\" and read with this system's separator.
    ''' </summary>
    Private Shared MappingFiles As String() = Array.ConvertAll(New String() { _
        "EtlStudioConfig.xml", _
        "Utilities\CustDBAccessConfig.xml", _
        "Utilities\functions.js", _
        "Utilities\mapping_get_piece_cust2dhl.js", _
        "Utilities\mapping_get_piece_dhl2cust.js", _
        "Utilities\mapping_get_shipment_cust2dhl.js", _
        "Utilities\mapping_get_shipment_dhl2cust.js", _
        "Utilities\mapping_insert_consignee_dhl2cust.js", _
        "Utilities\mapping_read_consignee_cust2dhl.js", _
        "Utilities\mapping_read_consignee_dhl2cust.js", _
        "Utilities\mapping_update_consignee_dhl2cust.js", _
        "Utilities\mapping_update_deleted_shipment_dhl2cust.js", _
        "Utilities\mapping_update_pieces_shipment_dhl2cust.js", _
        "Utilities\mapping_update_shipment_dhl2cust.js", _
        "Utilities\UserDefinedFuncs.js"}, Function(file As String) file.Replace("\"c, Path.DirectorySeparatorChar))

    ''' <summary>
    ''' Sets CustomerDB/Enable to "Off" and leaves DirectAccess as it is. It gives up silently on a
    ''' missing file, unreadable XML, a missing node or attribute, or a failed save. Only an
    ''' exception from GetEasyShipIntegrationPath reaches the caller.
    ''' </summary>
    Public Shared Sub DisableDBConnect(ByVal guid As String)

        Dim configFile As String
        Dim document As XmlDocument
        Dim dbConnectEnableSetting As XmlNode
        Dim fileModified As Boolean
        Dim dbConnectEnableValue As XmlAttribute

        configFile = Path.Combine(DHLLibrary.GetEasyShipIntegrationPath(guid), "dhlClient.cfg")

        If Not File.Exists(configFile) Then Return

        fileModified = False

        document = New XmlDocument()
        ' With no resolver, Load fetches no external DTDs or entities named in the file.
        document.XmlResolver = Nothing
        Try
            document.Load(configFile)
        Catch ex As Exception
            Return
        End Try

        ' The "//" path searches the whole document, and SelectSingleNode takes the first match if
        ' several CustomerDB modules exist.
        dbConnectEnableSetting = document.SelectSingleNode("//Module[@name=""CustomerDB""]/Property[@name=""Enable""]")
        If dbConnectEnableSetting Is Nothing Then Return

        dbConnectEnableValue = dbConnectEnableSetting.Attributes("value")
        If dbConnectEnableValue Is Nothing Then Return

        If dbConnectEnableValue.Value <> "Off" Then
            dbConnectEnableValue.Value = "Off"
            fileModified = True
        End If

        ' When the value is already "Off", the file is not rewritten, so its formatting and
        ' timestamp stay untouched.
        If fileModified Then
            Try
                document.Save(configFile)
            Catch ex As Exception
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Sets both CustomerDB/Enable and CustomerDB/DirectAccess to "On" and saves them in one write.
    ''' Unlike DisableDBConnect, each missing piece or failed load or save throws a CarrierException
    ''' with the detail in brackets.
    ''' </summary>
    Public Shared Sub EnableDBConnect(ByVal guid As String)

        Dim configFile As String
        Dim document As XmlDocument
        Dim dbConnectEnableSetting As XmlNode
        Dim fileModified As Boolean
        Dim dbConnectEnableValue As XmlAttribute

        configFile = Path.Combine(DHLLibrary.GetEasyShipIntegrationPath(guid), "dhlClient.cfg")

        If Not File.Exists(configFile) Then Throw New CarrierException(guid, "DHL EasyShip Connect must be installed before you can enable the integration between Shipper and EasyShip. [DHL EasyShip Connect configuration file not found.]")

        fileModified = False

        document = New XmlDocument()
        document.XmlResolver = Nothing
        Try
            document.Load(configFile)
        Catch ex As Exception
            Throw New CarrierException(guid, String.Format("DHL EasyShip Connect must be installed before you can enable the integration between Shipper and EasyShip. [{0}]", ex.Message))
        End Try

        dbConnectEnableSetting = document.SelectSingleNode("//Module[@name=""CustomerDB""]/Property[@name=""Enable""]")
        If dbConnectEnableSetting Is Nothing Then Throw New CarrierException(guid, "DHL EasyShip Connect must be installed before you can enable the integration between Shipper and EasyShip. [Can not find CustomerDB/Enable setting in DHL EasyShip Connect configuration file.]")

        dbConnectEnableValue = dbConnectEnableSetting.Attributes("value")
        If dbConnectEnableValue Is Nothing Then Throw New CarrierException(guid, "DHL EasyShip Connect must be installed before you can enable the integration between Shipper and EasyShip. [Can not find CustomerDB/Enable/value setting in DHL EasyShip Connect configuration file.]")

        If dbConnectEnableValue.Value <> "On" Then
            dbConnectEnableValue.Value = "On"
            fileModified = True
        End If

        ' The same variables are reused for the DirectAccess property, so a change to either
        ' property sets fileModified.
        dbConnectEnableSetting = document.SelectSingleNode("//Module[@name=""CustomerDB""]/Property[@name=""DirectAccess""]")
        If dbConnectEnableSetting Is Nothing Then Throw New CarrierException(guid, "DHL EasyShip Connect must be installed before you can enable the integration between Shipper and EasyShip. [Can not find CustomerDB/DirectAccess setting in DHL EasyShip Connect configuration file.]")

        dbConnectEnableValue = dbConnectEnableSetting.Attributes("value")
        If dbConnectEnableValue Is Nothing Then Throw New CarrierException(guid, "DHL EasyShip Connect must be installed before you can enable the integration between Shipper and EasyShip. [Can not find CustomerDB/DirectAccess/value setting in DHL EasyShip Connect configuration file.]")

        If dbConnectEnableValue.Value <> "On" Then
            dbConnectEnableValue.Value = "On"
            fileModified = True
        End If

        ' Saves once for both properties, and only when at least one of them changed.
        If fileModified Then
            Try
                document.Save(configFile)
            Catch ex As Exception
                Throw New CarrierException(guid, String.Format("DHL EasyShip Connect must be installed before you can enable the integration between Shipper and EasyShip. [{0}]", ex.Message))
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Returns the "cfg" subfolder of the InstallLocation recorded under the uninstall key, for
    ''' example "C:\EasyShip\" becomes "C:\EasyShip\cfg". A missing key, an empty location, a
    ''' missing folder or a missing "cfg" each throws its own CarrierException.
    ''' </summary>
    Public Shared Function GetEasyShipIntegrationPath(ByVal guid As String) As String

        Dim integrationPath As String
        Dim easyShipConnectKey As RegistryKey

        easyShipConnectKey = Nothing

        Try

            easyShipConnectKey = Registry.LocalMachine.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Uninstall\{1F26BB96-64B0-4873-B090-243E53738D93}", False)
            If easyShipConnectKey Is Nothing Then Throw New CarrierException(guid, "DHL EasyShip Connect must be installed before you can enable the integration between Shipper and EasyShip. [DHL EasyShip Connect install location not found.]")

            ' The String.Empty default turns a missing InstallLocation value into "", which the
            ' next check rejects.
            integrationPath = easyShipConnectKey.GetValue("InstallLocation", String.Empty).ToString()

            If integrationPath = String.Empty Then Throw New CarrierException(guid, "DHL EasyShip Connect must be installed before you can enable the integration between Shipper and EasyShip. [DHL EasyShip Connect install location is empty.]")
            If Not Directory.Exists(integrationPath) Then Throw New CarrierException(guid, "DHL EasyShip Connect must be installed before you can enable the integration between Shipper and EasyShip. [DHL EasyShip Connect install location is missing.]")

            integrationPath = Path.Combine(integrationPath, "cfg")

            If Not Directory.Exists(integrationPath) Then Throw New CarrierException(guid, "DHL EasyShip Connect must be installed before you can enable the integration between Shipper and EasyShip. [DHL EasyShip Connect configuration directory is missing.]")

            Return integrationPath

        Finally
            ' The Finally closes the read-only key whether the function returns or throws.
            If (easyShipConnectKey IsNot Nothing) Then easyShipConnectKey.Close()
        End Try

    End Function

    ''' <summary>
    ''' Returns the folder that holds DB Connect. With throwOnError False, GetTypeFromProgID returns
    ''' Nothing for an unregistered ProgID instead of throwing.
    ''' </summary>
    Public Shared Function GetDBIntegrationPath(ByVal guid As String) As String

        Dim dbConnectType As Type
        Dim integrationPath As String

        Try
            ' On the COM path integrationPath is never assigned and stays Nothing. The check below
            ' then relies only on dbConnectType.
            dbConnectType = Type.GetTypeFromProgID("DHL.OdbcAccess.OdbcAdapter", False)
        Catch ex As NotImplementedException
            ' Mono has no COM: the folder comes from the class registration of the ProgID instead.
            dbConnectType = Nothing
            integrationPath = GetRegisteredCodeBaseFolder("DHL.OdbcAccess.OdbcAdapter")
        End Try

        ' Fails only when both lookups came up empty.
        If dbConnectType Is Nothing AndAlso integrationPath Is Nothing Then Throw New CarrierException(guid, "DHL EasyShip and DB Connect must be installed before you can enable the integration. [DHL DB Connect not found.]")

        If dbConnectType IsNot Nothing Then integrationPath = Path.GetDirectoryName(dbConnectType.Assembly.Location)
        ' In Visual Basic, Nothing compares equal to String.Empty, so this also rejects a Nothing
        ' returned by GetDirectoryName.
        If integrationPath = String.Empty Then Throw New CarrierException(guid, "DHL EasyShip Connect must be installed before you can enable the integration between Shipper and EasyShip. [DHL DB Connect install location is empty.]")
        If Not Directory.Exists(integrationPath) Then Throw New CarrierException(guid, "DHL EasyShip Connect must be installed before you can enable the integration between Shipper and EasyShip. [DHL DB Connect install location is missing.]")

        Return integrationPath

    End Function

    ''' <summary>
    ''' The folder of the assembly registered for a ProgID's class, read the way COM finds it
    ''' (HKCR\ProgID\CLSID, then the CodeBase of HKCR\CLSID\{clsid}\InprocServer32), or Nothing.
    ''' </summary>
    Private Shared Function GetRegisteredCodeBaseFolder(ByVal progID As String) As String
        ' The default value of ProgID\CLSID holds the class GUID. If it is empty, the built key
        ' "CLSID\\InprocServer32" is looked up as it stands.
        Using progIDKey As RegistryKey = Registry.ClassesRoot.OpenSubKey(progID & "\CLSID", False)
            If progIDKey Is Nothing Then Return Nothing
            Using serverKey As RegistryKey = Registry.ClassesRoot.OpenSubKey("CLSID\" & progIDKey.GetValue(String.Empty, String.Empty).ToString() & "\InprocServer32", False)
                If serverKey Is Nothing OrElse serverKey.GetValue("CodeBase") Is Nothing Then Return Nothing
                Return Path.GetDirectoryName(New Uri(serverKey.GetValue("CodeBase").ToString()).LocalPath)
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Runs two passes. The first makes sure the single mapping subfolder exists. The second writes
    ''' each embedded resource to its place under the DB Connect folder, after filling in that
    ''' subfolder's full path.
    ''' </summary>
    Public Shared Sub InstallMappingFiles(ByVal guid As String)

        Dim integrationPath As String
        Dim mappingFilesDir As String
        Dim mappingFilePath As String

        integrationPath = GetDBIntegrationPath(guid)
        mappingFilePath = String.Empty

        ' This Catch also wraps CarrierExceptions from creating the folder. Their message then
        ' names an empty file, because no file has been reached yet.
        Try
            mappingFilesDir = String.Empty

            Dim mappingDir As String
            For Each mappingFile As String In MappingFiles
                mappingDir = Path.GetDirectoryName(mappingFile)
                ' Only the first entry that has a folder is used. Both branches leave the loop, so
                ' at most one folder is checked or created.
                If mappingDir <> String.Empty Then
                    mappingFilesDir = Path.Combine(integrationPath, mappingDir)
                    If Directory.Exists(mappingFilesDir) Then Exit For

                    Try
                        Directory.CreateDirectory(mappingFilesDir)
                    Catch ioException As IO.IOException
                        Throw New CarrierException(guid, "You do not have permission to create a mapping directory for DHL EasyShip DB Connect.")
                    Catch unauthorizedException As UnauthorizedAccessException
                        Throw New CarrierException(guid, "You do not have permission to create a mapping directory for DHL EasyShip DB Connect.")
                    Catch ex As Exception
                        Throw New CarrierException(guid, "Can not create a mapping directory for DHL EasyShip DB Connect: " & ex.Message)
                    End Try

                    Exit For
                End If
            Next

            Dim existingText As String
            For Each mappingFile As String In MappingFiles
                mappingFilePath = Path.Combine(integrationPath, mappingFile)

                ' A missing target counts as "", so any resource with text is written.
                existingText = String.Empty
                If IO.File.Exists(mappingFilePath) Then
                    Dim fileStream As IO.FileStream = IO.File.OpenRead(mappingFilePath)
                    Dim fileReader As IO.StreamReader = Nothing
                    Try
                        If fileStream IsNot Nothing Then
                            fileReader = New IO.StreamReader(fileStream)
                            existingText = fileReader.ReadToEnd()
                        End If
                    Finally
                        If fileReader IsNot Nothing Then fileReader.Close() : fileReader = Nothing
                        If fileStream IsNot Nothing Then fileStream.Close() : fileStream = Nothing
                    End Try
                End If

                Dim newText As String
                newText = String.Empty
                ' The resource name is the namespace plus the bare file name, so the folder is
                ' dropped. For example, "Utilities\functions.js" is read from
                ' "GaldeVan.Shipper.CarrierAccess.DHLEasyShip.functions.js". If the resource is
                ' missing, the stream is Nothing and ReadToEnd fails into the outer Catch, which
                ' names this file.
                Dim resourceFile As IO.Stream = Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream("GaldeVan.Shipper.CarrierAccess.DHLEasyShip." & Path.GetFileName(mappingFile))
                Dim resourceReader As IO.StreamReader = Nothing
                Try
                    If resourceFile IsNot Nothing Then resourceReader = New IO.StreamReader(resourceFile)
                    newText = resourceReader.ReadToEnd()
                    ' Every file, including EtlStudioConfig.xml at the root, gets the full
                    ' subfolder path. For example, a DB Connect folder of "C:\Dhl" gives
                    ' "C:\Dhl\Utilities".
                    newText = newText.Replace("{working-directory}", mappingFilesDir)
                    ' An unchanged file is left alone, so running the install again does no
                    ' writes.
                    If newText <> existingText Then
                        CreateTextFile(newText, mappingFilePath, Nothing)

                        ' The existence check turns a silent failure to write into an IOException,
                        ' which is then wrapped with this file's path.
                        If Not IO.File.Exists(mappingFilePath) Then
                            Throw New IO.IOException("Could not create mapping file " & mappingFilePath & ".")
                        End If
                    End If
                Finally
                    If resourceReader IsNot Nothing Then resourceReader.Close() : resourceReader = Nothing
                    If resourceFile IsNot Nothing Then resourceFile.Close() : resourceFile = Nothing
                End Try
            Next

        Catch ex As Exception
            Throw New CarrierException(guid, String.Format("An error occurred while creating the mapping file '{0}'. [{1}]", mappingFilePath, ex.Message), ex)
        End Try

    End Sub

    ''' <summary>
    ''' Deletes each mapped file that exists. After each file in the subfolder, it removes that
    ''' subfolder if it holds no files. Files that are not in the list therefore keep the folder in
    ''' place.
    ''' </summary>
    Public Shared Sub UninstallMappingFiles(ByVal guid As String)

        Dim integrationPath As String
        Dim mappingFilesDir As String
        Dim mappingFilePath As String

        integrationPath = GetDBIntegrationPath(guid)
        mappingFilePath = String.Empty

        Try
            Dim mappingDir As String
            For Each mappingFile As String In MappingFiles
                mappingDir = Path.GetDirectoryName(mappingFile)

                mappingFilePath = Path.Combine(integrationPath, mappingFile)
                ' A file that is already gone is skipped, so running the uninstall again does
                ' nothing.
                If File.Exists(mappingFilePath) Then File.Delete(mappingFilePath)

                If mappingDir <> String.Empty Then
                    mappingFilesDir = Path.Combine(integrationPath, mappingDir)
                    ' GetFiles counts only files. If only subfolders remain, the non-recursive
                    ' Delete throws an IOException, which is wrapped below.
                    If Directory.Exists(mappingFilesDir) AndAlso Directory.GetFiles(mappingFilesDir).Length = 0 Then
                        Directory.Delete(mappingFilesDir)
                    End If
                End If
            Next

        Catch ex As Exception
            ' The message names the last file attempted, which may already have been deleted when
            ' the folder removal failed.
            Throw New CarrierException(guid, String.Format("An error occurred while removing the mapping file '{0}'. [{1}]", mappingFilePath, ex.Message), ex)
        End Try

    End Sub
End Class
