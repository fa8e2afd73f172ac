Imports System.ComponentModel

''' <summary>
''' The name and version of the service, as GetVersionInformation returns them.
''' </summary>
<Description("The name and version of the service.")> _
Public Class VersionInformation

    Private _serviceName As String
    Private _serviceVersion As String

    ''' <summary>
    ''' Leaves both fields Nothing until they are set. XmlSerializer needs a public parameterless
    ''' constructor like this one, together with the read-write properties, to build the type.
    ''' </summary>
    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal serviceName As String, ByVal serviceVersion As Version)
        MyBase.New()
        _serviceName = serviceName
        _serviceVersion = serviceVersion.ToString()
    End Sub

    <Description("The name of the service assembly.")> _
    Public Property ServiceName() As String
        Get
            Return _serviceName
        End Get
        Set(ByVal Value As String)
            _serviceName = Value
        End Set
    End Property

    <Description("The version of the service assembly.")> _
    Public Property ServiceVersion() As String
        Get
            Return _serviceVersion
        End Get
        Set(ByVal Value As String)
            _serviceVersion = Value
        End Set
    End Property

End Class
