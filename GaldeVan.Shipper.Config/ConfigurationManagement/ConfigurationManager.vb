''' <summary>
''' Reads and writes configuration sections kept in their own XML file. The application's
''' config file names them:
''' <code>
''' &lt;applicationConfigurationManagement defaultSection="name"&gt;
'''   &lt;configSection name="name"&gt;
'''     &lt;configProvider path="%APPDATA%\Company\Product\File.config" refreshOnChange="true" encrypted="false" /&gt;
'''   &lt;/configSection&gt;
''' &lt;/applicationConfigurationManagement&gt;
''' </code>
''' and configSections gives the handler type of each section. The file holds
''' &lt;configuration&gt;&lt;name&gt;serialized object&lt;/name&gt;&lt;/configuration&gt;. A relative path is
''' taken from the application's folder. The object of each section is kept in memory between
''' calls.
''' </summary>
Public NotInheritable Class ConfigurationManager

    Private Const SECTIONNAME As String = "applicationConfigurationManagement"

    Private Sub New()
    End Sub

    Public Shared Function Read() As Object
        Return Read(DefaultSection)
    End Function

    ''' <summary>
    ''' Nothing when the file or the section in it does not exist yet. The object read is kept and
    ''' handed out again, so that changes made to it can be written back; with refreshOnChange it
    ''' is read anew once the file has changed.
    ''' </summary>
    Public Shared Function Read(ByVal sectionName As String) As Object
        Dim file As String = StoragePath(sectionName)
        SyncLock _cache
            Dim cached As CachedSection = CType(_cache(sectionName), CachedSection)
            If Not cached Is Nothing AndAlso (Not RefreshOnChange(sectionName) OrElse cached.Written = IO.File.GetLastWriteTimeUtc(file)) Then
                Return cached.Value
            End If
            If Not IO.File.Exists(file) Then Return Nothing

            Dim doc As New XmlDocument
            doc.Load(file)
            Dim section As XmlNode = doc.DocumentElement.SelectSingleNode(sectionName)
            If section Is Nothing OrElse section.FirstChild Is Nothing Then Return Nothing

            Dim value As Object = GetHandler(sectionName).Create(Nothing, Nothing, section.FirstChild)
            _cache(sectionName) = New CachedSection(value, IO.File.GetLastWriteTimeUtc(file))
            Return value
        End SyncLock
    End Function

    Public Shared Sub Write(ByVal value As Object)
        Write(DefaultSection, value)
    End Sub

    Public Shared Sub Write(ByVal sectionName As String, ByVal value As Object)
        Dim file As String = StoragePath(sectionName)
        Dim doc As New XmlDocument
        If IO.File.Exists(file) Then
            doc.Load(file)
        Else
            doc.AppendChild(doc.CreateXmlDeclaration("1.0", "utf-8", Nothing))
            doc.AppendChild(doc.CreateElement("configuration"))
        End If

        Dim section As XmlNode = doc.DocumentElement.SelectSingleNode(sectionName)
        If section Is Nothing Then
            section = doc.DocumentElement.AppendChild(doc.CreateElement(sectionName))
        End If
        section.RemoveAll()
        section.AppendChild(doc.ImportNode(GetHandler(sectionName).Serialize(value), True))

        If Not IO.Directory.Exists(IO.Path.GetDirectoryName(file)) Then
            IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(file))
        End If
        SyncLock _cache
            doc.Save(file)
            _cache(sectionName) = New CachedSection(value, IO.File.GetLastWriteTimeUtc(file))
        End SyncLock
    End Sub

    Private Shared _cache As New Hashtable

    Private Class CachedSection
        Public ReadOnly Value As Object
        Public ReadOnly Written As DateTime

        Public Sub New(ByVal value As Object, ByVal written As DateTime)
            Me.Value = value
            Me.Written = written
        End Sub
    End Class

    ' Kept from the first read, as .NET keeps the application's configuration: on Mono the first
    ' SOAP call (System.Web.Services) hands GetSection to the web configuration, which lacks it.
    Private Shared _settings As XmlNode

    Private Shared Function Settings() As XmlNode
        If _settings Is Nothing Then _settings = CType(System.Configuration.ConfigurationManager.GetSection(SECTIONNAME), XmlNode)
        Dim node As XmlNode = _settings
        If node Is Nothing Then
            Throw New System.Configuration.ConfigurationErrorsException("The " & SECTIONNAME & " section is missing from the application's configuration file.")
        End If
        Return node
    End Function

    Private Shared Function DefaultSection() As String
        Return Settings.Attributes("defaultSection").Value
    End Function

    Private Shared Function RefreshOnChange(ByVal sectionName As String) As Boolean
        Dim attribute As XmlNode = Settings.SelectSingleNode(String.Format("configSection[@name='{0}']/configProvider/@refreshOnChange", sectionName))
        Return Not attribute Is Nothing AndAlso Boolean.Parse(attribute.Value)
    End Function

    Private Shared Function StoragePath(ByVal sectionName As String) As String
        Dim provider As XmlNode = Settings.SelectSingleNode(String.Format("configSection[@name='{0}']/configProvider", sectionName))
        If provider Is Nothing Then
            Throw New System.Configuration.ConfigurationErrorsException("No configProvider is given for the section " & sectionName & ".")
        End If

        ' %APPDATA% is the user's application data folder, also where no such variable is set.
        Dim path As String = provider.Attributes("path").Value.Replace("%APPDATA%", Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData))
        path = Environment.ExpandEnvironmentVariables(path).Replace("\"c, IO.Path.DirectorySeparatorChar)
        Return IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, path)
    End Function

    ''' <summary>
    ''' The handler named for the section in the configSections of the application's config file.
    ''' </summary>
    Private Shared Function GetHandler(ByVal sectionName As String) As IConfigurationSectionHandlerWriter
        Dim doc As New XmlDocument
        doc.Load(AppDomain.CurrentDomain.SetupInformation.ConfigurationFile)
        Dim declaration As XmlNode = doc.SelectSingleNode(String.Format("/configuration/configSections//section[@name='{0}']/@type", sectionName))
        If declaration Is Nothing Then
            Throw New System.Configuration.ConfigurationErrorsException("The section " & sectionName & " is not declared in configSections.")
        End If
        Return CType(Activator.CreateInstance(Type.GetType(declaration.Value, True)), IConfigurationSectionHandlerWriter)
    End Function

End Class

''' <summary>
''' Hands the applicationConfigurationManagement element to ConfigurationManager as it stands.
''' </summary>
Public Class ConfigurationManagerSectionHandler
    Implements System.Configuration.IConfigurationSectionHandler

    Public Function Create(ByVal parent As Object, ByVal configContext As Object, ByVal section As XmlNode) As Object Implements System.Configuration.IConfigurationSectionHandler.Create
        Return section
    End Function

End Class
