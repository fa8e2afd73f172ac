''' <summary>
''' Maps a store's carrier and shipping method to a carrier identifier and service, and defines an
''' order among such mappings. Compare ranks them case-insensitively by Carrier, then Service, then
''' StoreCarrier, then StoreMethod. CompareTo delegates to Compare, so default sorting and passing
''' any instance as an IComparer give the same order. Two obsolete properties still translate values
''' written in an older form into the four current fields.
''' </summary>
Public Class ShipmentMethodTranslation
    Implements IComparable, IComparer, ICloneable

#Region "Constructor"

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal storeCarrier As String, ByVal storeMethod As String, ByVal carrier As String, ByVal service As String)
        MyBase.New()

        _storeCarrier = storeCarrier
        _storeMethod = storeMethod
        _carrier = carrier
        _service = service
    End Sub

#End Region

#Region "Public Properties"

    ''' <summary>
    ''' Reads back Service. Assigning it also overwrites Carrier with a fixed identifier, the same
    ''' string UpgradeConfiguration gives to the carrier settings it adds, so any Carrier set
    ''' earlier is lost.
    ''' </summary>
    <Obsolete()> _
    Public Property NewMethod() As String
        Get
            Return _service
        End Get
        Set(ByVal Value As String)
            ' We know the only value stored for NewMethod
            ' when it was used was FedEx services.
            _carrier = "D8C14CF8-DC37-401f-A770-A0C6A80E1AE7"
            _service = Value
        End Set
    End Property

    ''' <summary>
    ''' Reads back StoreMethod. Setting it also derives StoreCarrier from the method's prefix,
    ''' ignoring case: "FedEx Ground" upper-cases to "FEDEX GROUND", matches the FEDEX test and
    ''' gives "FEDEX", while "BEST-WAY 2 Day" gives "SF-Static".
    ''' </summary>
    <Obsolete()> _
    Public Property OldMethod() As String
        Get
            Return _storeMethod
        End Get
        Set(ByVal Value As String)

            ' Ugly hack. We try to convert the store's shipping method into
            ' one of the modules.  This allows for replacing the store's
            ' primary shipping options when this property is used.
            If Value.ToUpper.StartsWith("UPS") Then
                _storeCarrier = "UPS"
            ElseIf Value.ToUpper.StartsWith("FEDEX") Then
                _storeCarrier = "FEDEX"
            ElseIf Value.ToUpper.StartsWith("CANADAPOST") Then
                _storeCarrier = "CanadaPost"
            ElseIf Value.ToUpper.StartsWith("BEST-WAY") Then
                _storeCarrier = "SF-Static"
            Else
                ' Any other prefix lands here; StoreMethod below is stored unchanged in every
                ' branch.
                _storeCarrier = String.Empty ' Empty String matches all methods.
            End If

            _storeMethod = Value
        End Set
    End Property

    Public Property Carrier() As String
        Get
            Return _carrier
        End Get
        Set(ByVal Value As String)
            _carrier = Value
        End Set
    End Property
    ''' <summary>
    ''' All four fields stay Nothing after New(); Compare still handles them, since String.Compare
    ''' ranks Nothing before any string, the empty one included.
    ''' </summary>
    Private _carrier As String

    Public Property Service() As String
        Get
            Return _service
        End Get
        Set(ByVal Value As String)
            _service = Value
        End Set
    End Property
    Private _service As String

    Public Property StoreCarrier() As String
        Get
            Return _storeCarrier
        End Get
        Set(ByVal Value As String)
            _storeCarrier = Value
        End Set
    End Property
    Private _storeCarrier As String

    Public Property StoreMethod() As String
        Get
            Return _storeMethod
        End Get
        Set(ByVal Value As String)
            _storeMethod = Value
        End Set
    End Property
    Private _storeMethod As String

#End Region

#Region "IComparable"

    ''' <summary>
    ''' A Nothing or foreign-typed argument throws instead of ranking, so a list that mixes this
    ''' type with others cannot be sorted through it.
    ''' </summary>
    Public Function CompareTo(ByVal obj As Object) As Integer Implements IComparable.CompareTo
        If obj Is Nothing Then
            Throw New ArgumentNullException("obj")
        End If
        If Not TypeOf obj Is ShipmentMethodTranslation Then
            Throw New ArgumentException("typeof obj is not ShipmentMethodTranslation.")
        End If
        Return Compare(Me, obj)
    End Function

#End Region

#Region "ICloneable members"

    ''' <summary>
    ''' Uses the plain setters rather than the obsolete ones, so Carrier and StoreCarrier are copied
    ''' exactly instead of being derived again.
    ''' </summary>
    Public Function Clone() As Object Implements System.ICloneable.Clone
        Dim copy As New ShipmentMethodTranslation

        copy.Carrier = Me.Carrier
        copy.Service = Me.Service
        copy.StoreCarrier = Me.StoreCarrier
        copy.StoreMethod = Me.StoreMethod

        Return copy
    End Function

#End Region

#Region "IComparer members"

    ''' <summary>
    ''' Works on any two instances, not just Me, so a spare instance can be handed to a sort routine
    ''' as the comparer.
    ''' </summary>
    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements System.Collections.IComparer.Compare
        If x Is Nothing Then
            Throw New ArgumentNullException("x")
        End If
        If Not TypeOf x Is ShipmentMethodTranslation Then
            Throw New ArgumentException("typeof x is not ShipmentMethodTranslation.")
        End If
        If y Is Nothing Then
            Throw New ArgumentNullException("y")
        End If
        If Not TypeOf y Is ShipmentMethodTranslation Then
            Throw New ArgumentException("typeof y is not ShipmentMethodTranslation.")
        End If

        Dim left As ShipmentMethodTranslation = DirectCast(x, ShipmentMethodTranslation)
        Dim right As ShipmentMethodTranslation = DirectCast(y, ShipmentMethodTranslation)

        ' Uses the invariant culture and ignores case: "fedex" and "FEDEX" are equal here. The
        ' first field that differs decides the sign, so Carrier outranks the other three.
        Dim compareValue As Integer = String.Compare(left.Carrier, right.Carrier, True, Globalization.CultureInfo.InvariantCulture)
        If compareValue <> 0 Then
            Return compareValue
        End If

        compareValue = String.Compare(left.Service, right.Service, True, Globalization.CultureInfo.InvariantCulture)
        If compareValue <> 0 Then
            Return compareValue
        End If

        compareValue = String.Compare(left.StoreCarrier, right.StoreCarrier, True, Globalization.CultureInfo.InvariantCulture)
        If compareValue <> 0 Then
            Return compareValue
        End If

        compareValue = String.Compare(left.StoreMethod, right.StoreMethod, True, Globalization.CultureInfo.InvariantCulture)
        Return compareValue

    End Function

#End Region

End Class
