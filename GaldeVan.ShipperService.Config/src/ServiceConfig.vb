Imports System
Imports System.Configuration
Imports System.Globalization
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Text
Imports System.Web
Imports System.Xml
Imports System.Xml.Serialization

''' <summary>
''' Read-write section handler that maps a serviceConfiguration element to and from a
''' ServiceConfiguration object. It builds one XmlSerializer in the constructor, and Create and
''' Serialize both reuse it.
''' </summary>
<ComVisible(False)> _
Public Class ServiceConfigurationHandler
    Implements GaldeVan.ApplicationBlocks.ConfigurationManagement.IConfigurationSectionHandlerWriter

    ''' <summary>
    ''' Built once per handler and reused, because constructing an XmlSerializer for a type is
    ''' costly.
    ''' </summary>
    Private _xs As XmlSerializer

    Public Sub New()
        _xs = New XmlSerializer(GetType(ServiceConfiguration))
    End Sub

    ''' <summary>
    ''' Deserializes the inner XML of the section's parent, so the section node must itself be the
    ''' serialized serviceConfiguration root, which is the node Serialize returns. The parent and
    ''' configContext arguments are ignored.
    ''' </summary>
    Public Function Create(ByVal parent As Object, ByVal configContext As Object, ByVal configSection As XmlNode) As Object Implements GaldeVan.ApplicationBlocks.ConfigurationManagement.IConfigurationSectionHandlerWriter.Create
        Return CType(_xs.Deserialize(New StringReader(configSection.ParentNode.InnerXml)), ServiceConfiguration)
    End Function

    ''' <summary>
    ''' Serializes to text, reloads the text as a document and returns ChildNodes(1). Index 0 is the
    ''' XML declaration the serializer writes first, and index 1 is the serviceConfiguration root.
    ''' Any failure is rethrown as a ConfigurationException with the original error as its inner
    ''' exception.
    ''' </summary>
    Public Function Serialize(ByVal value As Object) As XmlNode Implements GaldeVan.ApplicationBlocks.ConfigurationManagement.IConfigurationSectionHandlerWriter.Serialize
        Try
            Dim doc As XmlDocument
            Dim sw As New StringWriter(CultureInfo.CurrentUICulture)
            _xs.Serialize(sw, value)
            doc = New XmlDocument()
            doc.LoadXml(sw.ToString())
            Return doc.ChildNodes(1)
        Catch ex As Exception
            Throw New System.Configuration.ConfigurationException("The section handler can't be serialized", ex)
        End Try
    End Function

End Class

''' <summary>
''' Read-only handler for the standard configuration system. It deserializes the section's own inner
''' XML, so the serialized element must sit inside the section. That matches the configuration &gt;
''' shipperService &gt; serviceConfiguration layout that the ServiceConfiguration constructor
''' writes.
''' </summary>
<ComVisible(False)> _
Public Class ReadOnlyCustomSectionHandler
    Implements IConfigurationSectionHandler

    Private _xs As XmlSerializer

    Public Sub New()
        _xs = New XmlSerializer(GetType(ServiceConfiguration))
    End Sub

    Public Function Create(ByVal parent As Object, ByVal configContext As Object, ByVal configSection As XmlNode) As Object Implements IConfigurationSectionHandler.Create
        Return CType(_xs.Deserialize(New StringReader(configSection.InnerXml)), ServiceConfiguration)
    End Function

End Class

<XmlType(TypeName:="serviceConfiguration")> _
Partial Public Class ServiceConfiguration

    ''' <summary>
    ''' Field initializers run before the constructor body, so a newly created file records
    ''' authenticate as true and an empty users list. Deserialization then replaces these defaults
    ''' with the values in the file.
    ''' </summary>
    Private _authenticate As Boolean = True
    Private _users As New UserCollection()

    ''' <summary>
    ''' Besides creating a default object, this constructor creates ShipperService.config when that
    ''' file is missing, in the directory mapped from the current request. XmlSerializer also calls
    ''' this parameterless constructor when deserializing, so reading the settings inside a request
    ''' can create the file too. Outside a request nothing is written.
    ''' </summary>
    Public Sub New()

        Dim xtw As XmlTextWriter = Nothing
        Dim sw As StringWriter = Nothing

        Try

            If Not HttpContext.Current Is Nothing Then

                Dim appConfigPath As String = Path.Combine(HttpContext.Current.Server.MapPath("."), "ShipperService.config")

                ' If the config file exists, the user added information to
                ' the configuration file, so don't create an empty one.
                If Not File.Exists(appConfigPath) Then

                    ' Create the config file.
                    xtw = New XmlTextWriter(appConfigPath, New UTF8Encoding())
                    ' Indents the generated file by three spaces per level so it stays readable.
                    xtw.Formatting = Formatting.Indented
                    xtw.Indentation = 3
                    xtw.WriteStartDocument()
                    xtw.WriteStartElement("configuration")
                    ' Wraps the settings in configuration > shipperService, the layout
                    ' ReadOnlyCustomSectionHandler reads when shipperService is its section.
                    xtw.WriteStartElement("shipperService")

                    ' Serializes this instance separately and writes only the root element's
                    ' OuterXml as raw text. The serializer's own XML declaration (ChildNodes(0))
                    ' is left out, because a declaration can't appear inside the document the
                    ' writer has already started.
                    Dim serializer As New System.Xml.Serialization.XmlSerializer(Me.GetType())
                    Dim sb As New StringBuilder()
                    sw = New StringWriter(sb)
                    serializer.Serialize(sw, Me)
                    sw.Flush()
                    Dim doc As New XmlDocument()
                    doc.LoadXml(sb.ToString())
                    xtw.WriteRaw(doc.ChildNodes(1).OuterXml)

                    xtw.WriteEndElement()
                    xtw.WriteEndElement()
                    xtw.WriteEndDocument()
                    xtw.Flush()
                End If
            End If

        Finally
            ' Closing in Finally flushes the writer and releases the file handle, even when
            ' serialization throws.
            If Not (sw Is Nothing) Then
                sw.Close()
            End If
            If Not (xtw Is Nothing) Then
                xtw.Close()
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Though read-only, this collection is filled on deserialization: XmlSerializer adds each user
    ''' element to the existing instance.
    ''' </summary>
    <XmlArray("users"), _
     XmlArrayItem("user")> _
    Public ReadOnly Property Users() As UserCollection
        Get
            Return _users
        End Get
    End Property

    ''' <summary>
    ''' When the element is missing from the XML, the field keeps its initializer value of True.
    ''' </summary>
    <XmlElement(ElementName:="authenticate", IsNullable:=False)> _
    Public Property Authenticate() As Boolean
        Get
            Return _authenticate
        End Get
        Set(ByVal Value As Boolean)
            _authenticate = Value
        End Set
    End Property

    ''' <summary>
    ''' Persists the given settings through ConfigurationManager.Write from the configuration block;
    ''' Commit passes the current instance here.
    ''' </summary>
    Public Shared Sub Replace(ByVal config As ServiceConfiguration)
        GaldeVan.ApplicationBlocks.ConfigurationManagement.ConfigurationManager.Write(config)
    End Sub

    Public Sub Commit()
        ServiceConfiguration.Replace(Me)
    End Sub

    ''' <summary>
    ''' Reports whether web.config denies anonymous users, judged only by the first element child of
    ''' system.web/authorization. It returns False when there is no current request, no
    ''' authorization element, or an authorization element with no element children.
    ''' </summary>
    Public Shared Function GetASPNETAuthenticationEnabled() As Boolean

        If HttpContext.Current Is Nothing Then
            Return False
        End If

        ' The app path is stored in the cache but destroyed in the installer.
        ' Reference the directory from the request object.
        Dim webConfigPath As String = Path.Combine(Path.GetDirectoryName(HttpContext.Current.Request.PhysicalPath), "web.config")

        ' The web.config checked is the one in the requested page's own directory, so the answer
        ' can differ between page directories. If that file is absent, an ApplicationException
        ' naming the directory is thrown.
        If File.Exists(webConfigPath) Then

            Dim doc As New XmlDocument()
            Dim node As XmlNode
            doc.Load(webConfigPath)
            node = doc.SelectSingleNode("/configuration/system.web/authorization")

            If node Is Nothing Then
                Return False
            End If

            ' Worked cases: a first rule of deny users="?" gives True, and allow users="*" gives
            ' False. Any other first rule, such as allow users="admin" or deny users="*", throws.
            ' Later rules are never read.
            If Not node.SelectSingleNode("*") Is Nothing Then
                Dim allowDenyElement As XmlNode = node.SelectSingleNode("*")
                Select Case allowDenyElement.Name
                    Case "allow"
                        If Not allowDenyElement.Attributes("users") Is Nothing AndAlso allowDenyElement.Attributes("users").Value = "*" Then
                            Return False
                        Else
                            Throw New ApplicationException("Unexpected <authorization> settings found in web.confg file.")
                        End If
                    Case "deny"
                        If Not allowDenyElement.Attributes("users") Is Nothing AndAlso allowDenyElement.Attributes("users").Value = "?" Then
                            Return True
                        Else
                            Throw New ApplicationException("Unexpected <authorization> settings found in web.confg file.")
                        End If
                    Case Else
                        ' error
                        Throw New ApplicationException("Unexpected <authorization> settings found in web.confg file.")
                End Select
            Else
                Return False
            End If
        Else
            Dim exMessage As String = String.Format("There must be a web.config file in the {0} directory for Shipper Service to work correctly. ", Path.GetDirectoryName(HttpContext.Current.Request.PhysicalPath))
            exMessage = exMessage + "Please reinstall Shipper Service."
            Throw New ApplicationException(exMessage)
        End If
    End Function

    ''' <summary>
    ''' Reads the Authenticate flag of the object returned by Instance, which is separate from the
    ''' authorization rules in web.config.
    ''' </summary>
    Public Shared Function GetUserAuthenticationEnabled() As Boolean
        Return ServiceConfiguration.Instance().Authenticate
    End Function

    ''' <summary>
    ''' Makes the first authorization rule deny users="?" when enabled and allow users="*" when not,
    ''' so the getter afterwards returns enabled. It returns early when the rule already matches;
    ''' that check itself throws on a missing web.config or an unexpected first rule. Without a
    ''' current request nothing is written.
    ''' </summary>
    Public Shared Sub SetASPNETAuthorizationEnabled(ByVal enabled As Boolean)

        If GetASPNETAuthenticationEnabled() = enabled Then
            Return
        End If

        ' The app path is stored in the cache but destroyed in the installer.
        ' Reference the directory from the request object.
        If Not HttpContext.Current Is Nothing Then
            Dim webConfigPath As String = Path.Combine(Path.GetDirectoryName(HttpContext.Current.Request.PhysicalPath), "web.config")

            If File.Exists(webConfigPath) Then

                Dim doc As New XmlDocument()
                Dim authorizationNode As XmlNode
                doc.Load(webConfigPath)
                authorizationNode = doc.SelectSingleNode("/configuration/system.web/authorization")

                ' Adds an empty authorization element under system.web when none exists yet.
                If authorizationNode Is Nothing Then
                    authorizationNode = doc.CreateNode(XmlNodeType.Element, String.Empty, "authorization", String.Empty)
                    doc.SelectSingleNode("/configuration/system.web").AppendChild(authorizationNode)
                End If

                Dim allowDenyNode As XmlNode
                If enabled Then
                    ' Looks for an existing matching rule and reuses it: it is detached here and
                    ' reinserted at the front below, so no duplicate rule is created.
                    allowDenyNode = authorizationNode.SelectSingleNode("deny[@users='?']")
                Else
                    allowDenyNode = authorizationNode.SelectSingleNode("allow[@users='*']")
                End If

                If allowDenyNode Is Nothing Then
                    If enabled Then
                        allowDenyNode = doc.CreateNode(XmlNodeType.Element, String.Empty, "deny", String.Empty)
                    Else
                        allowDenyNode = doc.CreateNode(XmlNodeType.Element, String.Empty, "allow", String.Empty)
                    End If
                Else
                    authorizationNode.RemoveChild(allowDenyNode)
                End If

                ' Only a newly created element can lack the users attribute, since a found one
                ' matched on @users. Prepend makes users its first attribute.
                Dim usersAttribute As XmlAttribute = allowDenyNode.Attributes("users")
                If usersAttribute Is Nothing Then
                    usersAttribute = doc.CreateAttribute("users")
                    allowDenyNode.Attributes.Prepend(usersAttribute)
                End If
                If enabled Then
                    usersAttribute.Value = "?"
                Else
                    usersAttribute.Value = "*"
                End If

                ' Moves the rule to the front because ASP.NET applies authorization rules in
                ' order, and the getter reads only the first one. Example: enabling over <allow
                ' users="*"/> yields <deny users="?"/><allow users="*"/>, and disabling later
                ' moves the allow back in front of the deny. When there are no children,
                ' FirstChild is Nothing and InsertBefore appends.
                authorizationNode.InsertBefore(allowDenyNode, authorizationNode.FirstChild)

                ' Saving web.config makes ASP.NET restart the application, which clears the Cache
                ' and all shared fields.
                doc.Save(webConfigPath)

            Else
                Dim exMessage As String = String.Format("There must be a web.config file in the {0} directory for Shipper Service to work correctly. ", Path.GetDirectoryName(HttpContext.Current.Request.PhysicalPath))
                exMessage = exMessage + "Please reinstall Shipper Service."
                Throw New ApplicationException(exMessage)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Commits only when the value actually changes, so an unchanged setting is not written again.
    ''' </summary>
    Public Shared Sub SetUserAuthorizationEnabled(ByVal enabled As Boolean)

        ' Only update if there is a change.
        If GetUserAuthenticationEnabled <> enabled Then
            Dim config As ServiceConfiguration
            config = ServiceConfiguration.Instance()
            config.Authenticate = enabled
            config.Commit()
        End If
    End Sub

End Class
