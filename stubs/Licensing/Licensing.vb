' Stand-in for the licence server of the product (GaldeVan.Licensing), written from its callers in
' 024, 029, 030, 031 and 007. No licence file, key, setting or date is ever accepted here:
' ExtendedLicenseProvider refuses every request, so LicenseManager.Validate throws LicenseException.
' An ExtendedLicense exists only when a caller (a test) builds one itself and hands it in.

''' <summary>The provider named by the LicenseProvider attributes. It grants no licence.</summary>
Public Class ExtendedLicenseProvider
    Inherits LicenseProvider

    Public Overrides Function GetLicense(ByVal context As LicenseContext, ByVal type As Type, ByVal instance As Object, ByVal allowExceptions As Boolean) As License
        If allowExceptions Then
            Throw New LicenseException(type, instance, String.Format("A valid license cannot be granted for the type {0}. Reason: no license files were found and this licence server grants no licences.", type))
        End If
        Return Nothing
    End Function
End Class

''' <summary>A licence with its serial number, trial state, values and limits.</summary>
Public Class ExtendedLicense
    Inherits License

    Private _serialNumber As String
    Private _isTrial As Boolean
    Private _limits As New ArrayList()
    Private _values As New NameValueCollection()
    Private _licensePack As LicensePack

    Public Sub New(ByVal serialNumber As String)
        Me.New(serialNumber, False, Nothing)
    End Sub

    Public Sub New(ByVal serialNumber As String, ByVal isTrial As Boolean, ByVal licensePack As LicensePack, ByVal ParamArray limits() As Object)
        Me._serialNumber = serialNumber
        Me._isTrial = isTrial
        Me._licensePack = licensePack
        If Not limits Is Nothing Then Me._limits.AddRange(limits)
        Me._values.Add("SerialNumber", serialNumber)
        Me._values.Add("IsTrial", isTrial.ToString())
    End Sub

    Public ReadOnly Property SerialNumber() As String
        Get
            Return Me._serialNumber
        End Get
    End Property

    Public Overrides ReadOnly Property LicenseKey() As String
        Get
            Return Me._serialNumber
        End Get
    End Property

    Public ReadOnly Property IsTrial() As Boolean
        Get
            Return Me._isTrial
        End Get
    End Property

    Public ReadOnly Property Values() As NameValueCollection
        Get
            Return Me._values
        End Get
    End Property

    Public ReadOnly Property LicensePack() As LicensePack
        Get
            Return Me._licensePack
        End Get
    End Property

    ''' <summary>The first limit of the given type, or Nothing.</summary>
    Public Function GetLimit(ByVal limitType As Type) As Object
        For Each limit As Object In Me._limits
            If limitType.IsInstanceOfType(limit) Then Return limit
        Next
        Return Nothing
    End Function

    Public Overrides Sub Dispose()
        Me._limits.Clear()
    End Sub
End Class

''' <summary>The licence file a licence was read from.</summary>
Public Class LicensePack
    Private _location As String

    Public Sub New(ByVal location As String)
        Me._location = location
    End Sub

    Public ReadOnly Property Location() As String
        Get
            Return Me._location
        End Get
    End Property
End Class

''' <summary>The trial period of a trial licence and where to buy a full one.</summary>
Public Class TrialLimit
    Private _started As Date
    Private _ends As Date
    Private _purchaseUrl As String
    Private _usePurchaseGui As Boolean

    Public Sub New(ByVal started As Date, ByVal ends As Date, ByVal purchaseUrl As String, ByVal usePurchaseGui As Boolean)
        Me._started = started
        Me._ends = ends
        Me._purchaseUrl = purchaseUrl
        Me._usePurchaseGui = usePurchaseGui
    End Sub

    Public ReadOnly Property Started() As Date
        Get
            Return Me._started
        End Get
    End Property

    Public ReadOnly Property Ends() As Date
        Get
            Return Me._ends
        End Get
    End Property

    Public ReadOnly Property PurchaseUrl() As String
        Get
            Return Me._purchaseUrl
        End Get
    End Property

    Public ReadOnly Property UsePurchaseGui() As Boolean
        Get
            Return Me._usePurchaseGui
        End Get
    End Property
End Class

''' <summary>The expiry date of a beta licence.</summary>
Public Class BetaLimit
    Private _expires As Date

    Public Sub New(ByVal expires As Date)
        Me._expires = expires
    End Sub

    Public ReadOnly Property Expires() As Date
        Get
            Return Me._expires
        End Get
    End Property
End Class
