' Keeps the Galaxy Ship configuration under the user's application-data folder pointed at the DSN
' from the DSN.Galaxy app setting. CreateMaps checks the carrier and reads the DSN. It then finds
' or creates the profile named Shipper and writes the DSN into its SourceDSN and PostBackDSN
' fields. Next it fills a source data map folder and a post-back data map folder from embedded
' resource templates, plus one mail class code file per carrier service. Map folders are found by
' the Name in their Data Map.xml, otherwise the next numbered folder is used, and map and mail
' class files are rewritten only when their text differs from the template output. RemoveMaps just
' blanks the two DSN fields in the Shipper profile.
Option Strict On
Option Explicit On

Imports GaldeVan.Shipper.CarrierAccess
Imports GaldeVan.Shipper.DataAccess.CustomInstallerLibrary

Public Class EndiciaLibrary

    ''' <summary>
    ''' Files written under a post-back data map folder, each also loaded from the embedded resource
    ''' "PostBackMap." plus the file name.
    ''' </summary>
    Private Shared PostBackDataMapFiles() As String = _
        New String() {"Data Map.xml"}

    ''' <summary>
    ''' Files for a newly created profile folder, relative to that folder. A backslash becomes the
    ''' platform directory separator for the disk path and a dot for the resource name, e.g.
    ''' "Customs Options\Settings.xml" is read from resource "Profile.Customs Options.Settings.xml".
    ''' </summary>
    Private Shared ProfileFiles() As String = _
        New String() {"Settings.xml", "Customs Options\Settings.xml", _
            "Post-Back Options\Settings.xml"}

    ''' <summary>
    ''' Files written under a source data map folder, each read from the resource "SourceMap." plus
    ''' the file name.
    ''' </summary>
    Private Shared SourceDataMapFiles() As String = _
        New String() {"Data Map.xml", "Shipping List Settings.xml"}

    Private Shared MappingFiles() As String = _
        New String() {"FromShipperByKey.xml", "FromShipperByOrder.xml", _
            "FromShipperByBatch.xml"}


    ''' <summary>
    ''' Shared cache for the DSN.Galaxy setting, filled by CarrierDsn on its first non-empty read.
    ''' </summary>
    Private Shared _carrierDsn As String = String.Empty


    ''' ----------------------------------------------------------------------------
    ''' <summary>
    ''' Creates the necessary configuration data for Endicia Galaxy.
    ''' </summary>
    ''' <param name="guid">
    ''' The guid used by the carrier components to identify distinct instances of
    ''' the Endicia Galaxy carrier.
    ''' </param>
    ''' ----------------------------------------------------------------------------
    Public Shared Sub CreateMaps(ByVal guid As String)
        ' A CarrierException is passed on unchanged, while any other failure is wrapped with the
        ' guid and the original message, so callers only see CarrierException.
        Try
            Dim carrier As ICarrierInterface = Wrapper.Carrier(guid)
            If carrier Is Nothing Then
                Throw New CarrierException(guid, _
                    "Cannot access Endicia Galaxy carrier interface.")
            End If

            ' The DSN is both the profile's DSN value and the key that ties each data map folder
            ' to this carrier, so it must be known before any folder is looked up.
            Dim dsn As String = CarrierDsn()

            ' Find and/or Create Shipper profile.
            Dim profile As String = FindOrCreateShipperProfilePath(guid)

            ' Set Post-Back/Source DSN.
            SetPostBackDSN(guid, profile, dsn)
            ' These calls load the profile's Settings.xml, so the profile must already exist on
            ' disk, which FindOrCreateShipperProfilePath guarantees.
            SetSourceDSN(guid, profile, dsn)

            ' Create or Update the Source Data Map 
            CreateOrUpdateSourceDataMap(guid, dsn, carrier)

            ' Create or Update the Post-Back Data Map 
            CreateOrUpdatePostBackDataMap(guid, dsn, carrier)

        Catch e As CarrierException
            Throw e
        Catch e As Exception
            ' The original exception is kept as the inner exception.
            Throw New CarrierException(guid, _
                String.Format("An error occurred while creating the Endicia Galaxy maps. [{0}]", _
                    e.Message), e)
        End Try
    End Sub

    ''' <summary>
    ''' Undoes CreateMaps only as far as the profile goes: the data map folders and mail class files
    ''' stay on disk, and when no Shipper profile exists nothing is changed.
    ''' </summary>
    Public Shared Sub RemoveMaps(ByVal guid As String)
        Try
            Dim carrier As ICarrierInterface = Wrapper.Carrier(guid)
            If carrier Is Nothing Then Throw New CarrierException(guid, "Cannot access Endicia Galaxy carrier interface.")
            Dim profile As String = GetShipperProfileDirectory(System.IO.Path.Combine(GetApplicationDataPath, "Profiles"))
            If profile <> String.Empty Then
                SetSourceDSN(guid, profile, String.Empty)
                SetPostBackDSN(guid, profile, String.Empty)
            End If

        Catch e As Exception
            ' Every exception here is wrapped, including the CarrierException raised when the
            ' carrier is missing.
            Throw New CarrierException(guid, _
                String.Format("An error occurred while removing the Endicia Galaxy maps. [{0}]", _
                    e.Message), e)
        End Try
    End Sub

#Region " Helper Methods "

    ''' <summary>
    ''' If the setting is absent, the field becomes Nothing, which VB treats as equal to
    ''' String.Empty, so the setting is read again on the next call until a value is found.
    ''' </summary>
    Private Shared Function CarrierDsn() As String
        If _carrierDsn = String.Empty Then
            _carrierDsn = System.Configuration.ConfigurationSettings.AppSettings( _
                "DSN.Galaxy")
        End If
        Return _carrierDsn
    End Function

    Private Shared Sub CreateOrUpdateSourceDataMap(ByVal guid As String, _
                                            ByVal dsn As String, _
                                            ByVal carrier As ICarrierInterface)
        ' Either the folder whose Data Map.xml already names this DSN, or a fresh numbered folder
        ' such as "Data Map 001" when none matches.
        Dim basepath As String = FindOrCreateSourceDataMapPath(guid, dsn)
        Dim fileName As String
        Dim fileResource As String
        Dim fileContent As String
        Dim resContent As String
        For Each file As String In SourceDataMapFiles
            fileName = System.IO.Path.Combine(basepath, file)
            fileResource = ("SourceMap." + file.Replace("\"c, "."c))
            ' Returns Nothing when the file is missing. VB compares Nothing as an empty string, so
            ' any non-empty template counts as changed and is written.
            fileContent = GetFileContents(fileName)
            resContent = GetResourceContents(fileResource)
            ' Only the data map file carries the DSN, so only its Name element is replaced before
            ' comparing; other files are compared with the template as is.
            If file = "Data Map.xml" Then
                resContent = SetDataMapName(resContent, "http://tempuri.org/Source Map DataSet.xsd", _
                    "gs:Source_Map_DataSet/gs:MapFields/gs:Name", dsn)
            End If
            ' Writing only on a difference keeps repeat CreateMaps calls from touching files that
            ' already match.
            If fileContent <> resContent Then
                CreateFolder(System.IO.Path.GetDirectoryName(fileName), Nothing)
                CreateTextFile(resContent, fileName, Nothing)
            End If
        Next

        ' Each carrier service gets its own numbered mail class code file in the map's "Source
        ' Data Mail Class Codes" subfolder.
        For Each service As CarrierService In carrier.Services
            CreateOrUpdateSourceMailClassCodeFile(basepath, service)
        Next
    End Sub

    Private Shared Sub CreateOrUpdatePostBackDataMap(ByVal guid As String, _
                                              ByVal dsn As String, _
                                              ByVal carrier As ICarrierInterface)
        ' Same find-or-number rule as the source map, but under "Post-Back Data Maps" and matched
        ' through the post-back map namespace.
        Dim basepath As String = FindOrCreatePostBackDataMapPath(guid, dsn)
        Dim fileName As String
        Dim fileResource As String
        Dim fileContent As String
        Dim resContent As String
        For Each file As String In PostBackDataMapFiles
            fileName = System.IO.Path.Combine(basepath, file)
            fileResource = ("PostBackMap." + file.Replace("\"c, "."c))
            fileContent = GetFileContents(fileName)
            resContent = GetResourceContents(fileResource)
            ' The Name element is looked up under the Post_Back_Map_DataSet root with the
            ' post-back namespace, mirroring the source map handling.
            If file = "Data Map.xml" Then
                resContent = SetDataMapName(resContent, "http://tempuri.org/Post Back Map DataSet.xsd", _
                    "gs:Post_Back_Map_DataSet/gs:MapFields/gs:Name", dsn)
            End If
            If fileContent <> resContent Then
                CreateFolder(System.IO.Path.GetDirectoryName(fileName), Nothing)
                CreateTextFile(resContent, fileName, Nothing)
            End If
        Next

        For Each service As CarrierService In carrier.Services
            CreateOrUpdatePostBackMailClassCodeFile(basepath, service)
        Next
    End Sub

    Private Shared Sub CreateOrUpdatePostBackMailClassCodeFile(ByVal basepath As String, _
                                        ByVal service As CarrierService)
        Dim codepath As String = System.IO.Path.Combine(basepath, "Post-Back Data Mail Class Codes")
        CreateOrUpdateMailClassCodeFile(codepath, service)
    End Sub

    Private Shared Sub CreateOrUpdateSourceMailClassCodeFile(ByVal basepath As String, _
                                        ByVal service As CarrierService)
        Dim codepath As String = System.IO.Path.Combine(basepath, "Source Data Mail Class Codes")
        CreateOrUpdateMailClassCodeFile(codepath, service)
    End Sub

    Private Shared Sub CreateOrUpdateMailClassCodeFile(ByVal codesBasepath As String, _
                                        ByVal service As CarrierService)
        ' An existing file for this service is reused, so services are not duplicated across runs;
        ' otherwise the next free number is taken.
        Dim filename As String = GetMailClassCodeFilePath(codesBasepath, service)
        If filename = String.Empty Then filename = GetNextMailClassCodeFile(codesBasepath)
        Dim fileContent As String = GetFileContents(filename)
        Dim resContent As String = GetResourceContents("Mail Class Code File Template.xml")
        ' The template takes {0} as the service name and {1} as the service code, so braces meant
        ' literally in it must be doubled.
        resContent = String.Format(resContent, service.Name, service.Code)
        If fileContent <> resContent Then
            CreateFolder(System.IO.Path.GetDirectoryName(filename), Nothing)
            CreateTextFile(resContent, filename, Nothing)
        End If
    End Sub

    ''' <summary>
    ''' Returns the first "Mail Class Code *.xml" file whose MailClass element equals the service
    ''' name, or String.Empty when the folder is missing or nothing matches. A file without that
    ''' element throws when its InnerText is read, and CreateMaps wraps that failure.
    ''' </summary>
    Private Shared Function GetMailClassCodeFilePath(ByVal codepath As String, _
                                    ByVal service As CarrierService) As String
        If System.IO.Directory.Exists(codepath) Then
            Dim doc As Xml.XmlDocument
            Dim ns As Xml.XmlNamespaceManager
            Dim match As String
            Dim name As String
            For Each match In System.IO.Directory.GetFiles(codepath, "Mail Class Code *.xml")
                doc = New Xml.XmlDocument
                doc.Load(match)
                ns = New Xml.XmlNamespaceManager(doc.NameTable)
                ns.AddNamespace("gs", "http://tempuri.org/Post-Back Mail Class Code.xsd")
                name = doc.SelectSingleNode("gs:Post-Back_Mail_Class_Code/gs:Fields/gs:MailClass", ns).InnerText
                If name = service.Name Then Return match
            Next
        End If
        Return String.Empty
    End Function

#Region " Create "

    ''' <summary>
    ''' The guid is not used here; only the DSN decides which folder is chosen.
    ''' </summary>
    Private Shared Function FindOrCreatePostBackDataMapPath(ByVal guid As String, ByVal dsn As String) As String
        Dim basepath As String = System.IO.Path.Combine(GetApplicationDataPath, "Post-Back Data Maps")
        Dim mappath As String = GetPostBackDataMapPath(basepath, dsn)
        If mappath <> String.Empty Then Return mappath
        Return GetNextDataMapDirectory(basepath)
    End Function

    ''' <summary>
    ''' An existing Shipper profile is returned untouched. Only when none is found is a new "Profile
    ''' NNN" folder built from the ProfileFiles resources.
    ''' </summary>
    Private Shared Function FindOrCreateShipperProfilePath(ByVal guid As String) As String
        Dim basepath As String = System.IO.Path.Combine(GetApplicationDataPath, "Profiles")
        Dim profilepath As String = GetShipperProfileDirectory(basepath)
        If profilepath = String.Empty Then
            profilepath = GetNextProfileDirectory(basepath)
            ' The new folder's own name, e.g. "Profile 003", is written into each file's empty
            ' ProfileSafeName element; templates without that exact empty element are written
            ' unchanged.
            Dim profile As String = System.IO.Path.GetFileName(profilepath)
            Try
                Dim fileName As String
                Dim fileResource As String
                Dim fileContent As String
                For Each file As String In ProfileFiles
                    fileName = System.IO.Path.Combine(profilepath, file.Replace("\"c, System.IO.Path.DirectorySeparatorChar))
                    fileResource = ("Profile." + file.Replace("\"c, "."c))
                    fileContent = GetResourceContents(fileResource)
                    fileContent = fileContent.Replace( _
                        "<ProfileSafeName></ProfileSafeName>", _
                        "<ProfileSafeName>" + profile + "</ProfileSafeName>")
                    CreateFolder(System.IO.Path.GetDirectoryName(fileName), Nothing)
                    CreateTextFile(fileContent, fileName, Nothing)
                Next
            Catch e As Exception
                ' Only the message text of the underlying error is carried over here.
                Throw New CarrierException(guid, _
                    String.Format("Cannot create an Endicia Galaxy profile for Shipper. [{0}]", _
                        e.Message))
            End Try

        End If
        Return profilepath
    End Function

    Private Shared Function FindOrCreateSourceDataMapPath(ByVal guid As String, ByVal dsn As String) As String
        Dim basepath As String = System.IO.Path.Combine(GetApplicationDataPath, "Source Data Maps")
        Dim mappath As String = GetSourceDataMapPath(basepath, dsn)
        If mappath <> String.Empty Then Return mappath
        Return GetNextDataMapDirectory(basepath)
    End Function

    Private Shared Function GetApplicationDataPath() As String
        Return System.IO.Path.Combine( _
            Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), _
            "Galaxy Ship")
    End Function

    ''' <summary>
    ''' Takes the highest three-digit suffix among "Data Map *" folders and adds one. With "Data Map
    ''' 002" and "Data Map 007" present it returns "Data Map 008"; with none, or only unparsable
    ''' suffixes, it returns "Data Map 001".
    ''' </summary>
    Private Shared Function GetNextDataMapDirectory(ByVal basepath As String) As String
        Dim next_ As Integer = 0
        If System.IO.Directory.Exists(basepath) Then
            For Each match As String In System.IO.Directory.GetDirectories(basepath, "Data Map *")
                Try
                    ' A failed parse is swallowed so folders not ending in digits are simply
                    ' skipped.
                    next_ = Math.Max(next_, Integer.Parse(match.Substring(match.Length - 3)))
                Catch
                End Try
            Next
        End If
        Return System.IO.Path.Combine(basepath, String.Format("Data Map {0:000}", next_ + 1))
    End Function

    Private Shared Function GetNextMailClassCodeFile(ByVal basepath As String) As String
        Dim next_ As Integer = 0
        If System.IO.Directory.Exists(basepath) Then
            For Each match As String In System.IO.Directory.GetFiles(basepath, "Mail Class Code *.xml")
                Try
                    ' The number sits just before ".xml": for "Mail Class Code 012.xml" the seven
                    ' trailing characters are "012.xml" and their first three give 12, so the next
                    ' file is "Mail Class Code 013.xml".
                    next_ = Math.Max(next_, Integer.Parse(match.Substring(match.Length - 7, 3)))
                Catch
                End Try
            Next
        End If
        Return System.IO.Path.Combine(basepath, String.Format("Mail Class Code {0:000}.xml", next_ + 1))
    End Function

    ''' <summary>
    ''' Same numbering as data map folders, applied to "Profile *" folders.
    ''' </summary>
    Private Shared Function GetNextProfileDirectory(ByVal basepath As String) As String
        Dim next_ As Integer = 0
        If System.IO.Directory.Exists(basepath) Then
            For Each match As String In System.IO.Directory.GetDirectories(basepath, "Profile *")
                Try
                    next_ = Math.Max(next_, Integer.Parse(match.Substring(match.Length - 3)))
                Catch
                End Try
            Next
        End If
        Return System.IO.Path.Combine(basepath, String.Format("Profile {0:000}", next_ + 1))
    End Function

#End Region

#Region " Find "

    ''' <summary>
    ''' Returns the loaded Settings.xml of the first "Profile *" folder whose ProfileName is exactly
    ''' "Shipper", or Nothing. The document's BaseURI is later used to recover its folder.
    ''' </summary>
    Private Shared Function GetShipperProfile(ByVal basepath As String) As Xml.XmlDocument
        Dim settingspath As String
        Dim profile As Xml.XmlDocument
        Dim ns As Xml.XmlNamespaceManager
        Dim name As String
        If System.IO.Directory.Exists(basepath) Then
            For Each match As String In System.IO.Directory.GetDirectories(basepath, "Profile *")
                settingspath = System.IO.Path.Combine(match, "Settings.xml")
                If System.IO.File.Exists(settingspath) Then
                    profile = New Xml.XmlDocument
                    profile.Load(settingspath)
                    ns = New Xml.XmlNamespaceManager(profile.NameTable)
                    ns.AddNamespace("gs", "http://tempuri.org/GlobalSettings.xsd")
                    name = profile.SelectSingleNode("gs:GalaxyProfile/gs:Fields/gs:ProfileName", ns).InnerText
                    If name = "Shipper" Then Return profile
                End If
            Next
        End If
        Return Nothing
    End Function

    Private Shared Function GetShipperProfileDirectory(ByVal basepath As String) As String
        Dim profile As Xml.XmlDocument = GetShipperProfile(basepath)
        If profile Is Nothing Then Return String.Empty
        ' BaseURI holds the file URI the document was loaded from; LocalPath turns it back into a
        ' disk path, and its parent is the profile folder, e.g. ...\Profiles\Profile 002.
        Return System.IO.Path.GetDirectoryName(New Uri(profile.BaseURI).LocalPath)
    End Function

    ''' <summary>
    ''' Scans numbered map folders and returns the first whose Data Map.xml Name equals the DSN,
    ''' using String.Compare, which is case-sensitive. Folders without a Data Map.xml are skipped.
    ''' </summary>
    Private Shared Function GetPostBackDataMapPath(ByVal basepath As String, ByVal dsn As String) As String
        Dim settingspath As String
        Dim datamap As Xml.XmlDocument
        Dim ns As Xml.XmlNamespaceManager
        Dim name As String
        If System.IO.Directory.Exists(basepath) Then
            For Each match As String In System.IO.Directory.GetDirectories(basepath, "Data Map *")
                settingspath = System.IO.Path.Combine(match, "Data Map.xml")
                If System.IO.File.Exists(settingspath) Then
                    datamap = New Xml.XmlDocument
                    datamap.Load(settingspath)
                    ns = New Xml.XmlNamespaceManager(datamap.NameTable)
                    ns.AddNamespace("gs", "http://tempuri.org/Post Back Map DataSet.xsd")
                    name = datamap.SelectSingleNode("gs:Post_Back_Map_DataSet/gs:MapFields/gs:Name", ns).InnerText
                    If String.Compare(dsn, name) = 0 Then Return match
                End If
            Next
        End If
        Return String.Empty
    End Function

    ''' <summary>
    ''' The source counterpart of GetPostBackDataMapPath, differing only in namespace and root
    ''' element.
    ''' </summary>
    Private Shared Function GetSourceDataMapPath(ByVal basepath As String, ByVal dsn As String) As String
        Dim settingspath As String
        Dim datamap As Xml.XmlDocument
        Dim ns As Xml.XmlNamespaceManager
        Dim name As String
        If System.IO.Directory.Exists(basepath) Then
            For Each match As String In System.IO.Directory.GetDirectories(basepath, "Data Map *")
                settingspath = System.IO.Path.Combine(match, "Data Map.xml")
                If System.IO.File.Exists(settingspath) Then
                    datamap = New Xml.XmlDocument
                    datamap.Load(settingspath)
                    ns = New Xml.XmlNamespaceManager(datamap.NameTable)
                    ns.AddNamespace("gs", "http://tempuri.org/Source Map DataSet.xsd")
                    name = datamap.SelectSingleNode("gs:Source_Map_DataSet/gs:MapFields/gs:Name", ns).InnerText
                    If String.Compare(dsn, name) = 0 Then Return match
                End If
            Next
        End If
        Return String.Empty
    End Function

#End Region

#Region " File/Resource Helpers "

    Private Shared Function GetFileContents(ByVal filepath As String) As String
        If System.IO.File.Exists(filepath) Then
            Dim reader As System.IO.StreamReader = System.IO.File.OpenText(filepath)
            Try
                Return reader.ReadToEnd
            Finally
                reader.Close()
            End Try
        End If
    End Function

    ''' <summary>
    ''' The stream is read to the end and closed in Finally even when reading fails.
    ''' </summary>
    Private Shared Function GetResourceContents(ByVal resource As String) As String
        ' Resources must be embedded under this class's namespace, e.g.
        ' "GaldeVan.Shipper.CarrierAccess.EndiciaGalaxy.SourceMap.Data Map.xml".
        Dim manifest As String = GetType(EndiciaLibrary).Namespace
        Dim reader As New System.IO.StreamReader( _
            System.Reflection.Assembly.GetExecutingAssembly.GetManifestResourceStream( _
                manifest + "." + resource))
        Try
            Return reader.ReadToEnd
        Finally
            reader.Close()
        End Try
    End Function

    ''' <summary>
    ''' Loads the template, puts the DSN into the element selected by xpath in namespace nsUri, and
    ''' returns the text. PreserveWhitespace keeps the template's layout, so only the Name value
    ''' changes relative to the resource.
    ''' </summary>
    Private Shared Function SetDataMapName(ByVal content As String, ByVal nsUri As String, _
                                    ByVal xpath As String, ByVal dsn As String) As String
        Dim doc As New Xml.XmlDocument
        doc.PreserveWhitespace = True
        doc.LoadXml(content)
        Dim ns As New Xml.XmlNamespaceManager(doc.NameTable)
        ns.AddNamespace("gs", nsUri)
        doc.SelectSingleNode(xpath, ns).InnerText = dsn
        Return doc.OuterXml
    End Function

    ''' <summary>
    ''' Sets PostBackDSN in the profile's Settings.xml and saves only when the value changed; an
    ''' empty dsn, as RemoveMaps passes, clears it. The document is saved back to the path it was
    ''' loaded from.
    ''' </summary>
    Private Shared Function SetPostBackDSN(ByVal guid As String, ByVal basepath As String, ByVal dsn As String) As String
        Dim settingspath As String = System.IO.Path.Combine(basepath, "Settings.xml")
        Dim settings As New Xml.XmlDocument
        settings.Load(settingspath)
        Dim ns As New Xml.XmlNamespaceManager(settings.NameTable)
        ns.AddNamespace("gs", "http://tempuri.org/GlobalSettings.xsd")
        Dim pbdsn As Xml.XmlNode = settings.SelectSingleNode( _
            "gs:GalaxyProfile/gs:Fields/gs:PostBackDSN", ns)
        If pbdsn.InnerText <> dsn Then
            pbdsn.InnerText = dsn
            settings.Save(New Uri(settings.BaseURI).LocalPath)
        End If
    End Function

    ''' <summary>
    ''' Same as SetPostBackDSN but for the SourceDSN element.
    ''' </summary>
    Private Shared Function SetSourceDSN(ByVal guid As String, ByVal basepath As String, ByVal dsn As String) As String
        Dim settingspath As String = System.IO.Path.Combine(basepath, "Settings.xml")
        Dim settings As New Xml.XmlDocument
        settings.Load(settingspath)
        Dim ns As New Xml.XmlNamespaceManager(settings.NameTable)
        ns.AddNamespace("gs", "http://tempuri.org/GlobalSettings.xsd")
        Dim sdsn As Xml.XmlNode = settings.SelectSingleNode( _
            "gs:GalaxyProfile/gs:Fields/gs:SourceDSN", ns)
        If sdsn.InnerText <> dsn Then
            sdsn.InnerText = dsn
            ' Same URI-to-path conversion as SetPostBackDSN; unchanged files are not rewritten.
            settings.Save(New Uri(settings.BaseURI).LocalPath)
        End If
    End Function

#End Region

#End Region

End Class
