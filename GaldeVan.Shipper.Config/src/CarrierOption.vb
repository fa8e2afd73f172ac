''' <summary>
''' Holds one name/value string pair, the item kept in CarrierSettings.Options and recreated one by
''' one when those settings are cloned.
''' </summary>
Public Class CarrierOption

#Region "Constructor"
    Public Sub New()
        MyBase.New()
        ' Intentionally left blank.
    End Sub

    ''' <summary>
    ''' Stores both strings as given, without checks; after New() instead, Name and Value stay
    ''' Nothing until assigned.
    ''' </summary>
    Public Sub New(ByVal name As String, ByVal value As String)
        Me.New()
        _name = name
        _value = value
    End Sub

#End Region

#Region "Public Properties"

    Public Property Name() As String
        Get
            Return _name
        End Get
        Set(ByVal Value As String)
            _name = Value
        End Set
    End Property
    Private _name As String

    Public Property Value() As String
        Get
            Return _value
        End Get
        Set(ByVal Value As String)
            _value = Value
        End Set
    End Property
    Private _value As String

#End Region
End Class
