' Holds store details, shipping methods and shipping addresses, and gives data-layer subclasses
' shared helpers: an in-place edit of an appSettings value in the nearest web.config that has the
' key, a tag stripper, and four exception types that each carry a shipment row. ShippingMethod
' orders and equates entries by carrier and then method, ignoring case, so lists of them sort and
' hash consistently. ShippingAddress normalizes text as it is set through its properties and
' builds a display name from the name parts. The types share no state except the shared regex in
' StoreDatalayerBase.
Imports System.ComponentModel
Imports System.Text
Imports System.Web.Services
Imports System.Globalization

''' <summary>
''' Container for general store information.
''' </summary>
<Description("General information about the store.")> _
Public Class StoreInformation

    ''' <summary>
    ''' Backing fields stay Nothing until set; only the one-argument constructor presets
    ''' _productName.
    ''' </summary>
    Private _email As String
    Private _name As String
    Private _productName As String
    Private _productVersion As String

    '/// <summary>
    '/// Creates an instance of the class.
    '/// </summary>
    Public Sub New()
        MyBase.New()

    End Sub

    '/// <summary>
    '/// Creates an instance of the class.
    '/// </summary>
    Public Sub New(ByVal productType As String)
        MyBase.New()
        ' The argument goes straight into the product name, so ProductName returns it until the
        ' property is reassigned.
        _productName = productType
    End Sub

    ''' <summary>
    ''' The email contact address.
    ''' </summary>
    <Description("The email contact address.")> _
    Public Property Email() As String
        Get
            Return _email
        End Get
        Set(ByVal Value As String)
            _email = Value
        End Set
    End Property


    ''' <summary>
    ''' The name of the store on the web.
    ''' </summary>
    <Description("The name of the store on the web.")> _
    Public Property Name() As String
        Get
            Return _name
        End Get
        Set(ByVal Value As String)
            _name = Value
        End Set
    End Property

    '/// <summary>
    '/// The name of the software product used to run the store.
    '/// </summary>
    <Description("The name of the software product used to run the store.")> _
    Public Property ProductName() As String
        Get
            Return _productName
        End Get
        Set(ByVal Value As String)
            _productName = Value
        End Set
    End Property

    '/// <summary>
    '/// The version of the software product used to run the store.
    '/// </summary>
    <Description("The version of the software product used to run the store.")> _
    Public Property ProductVersion() As String
        Get
            Return _productVersion
        End Get
        Set(ByVal Value As String)
            _productVersion = Value
        End Set
    End Property

End Class

''' <summary>
''' Its members are Protected, so only derived classes can use the config editor, the tag stripper
''' and the nested exception types.
''' </summary>
Public Class StoreDatalayerBase

    ''' <summary>
    ''' Matches a '&lt;', one or more characters other than '&gt;', and the closing '&gt;'. The
    ''' negated class also matches line breaks, so a tag split across lines is still caught.
    ''' ExplicitCapture keeps the parentheses from capturing, and the other two options do not
    ''' change what this pattern matches. Being Shared, one instance serves every caller.
    ''' </summary>
    Shared tags As New System.Text.RegularExpressions.Regex( _
    "(<[^>]+>)", _
    System.Text.RegularExpressions.RegexOptions.IgnoreCase Or _
    System.Text.RegularExpressions.RegexOptions.Multiline Or _
    System.Text.RegularExpressions.RegexOptions.ExplicitCapture)

    ''' <summary>
    ''' Allows you to change the appsettings within a web
    ''' configuration file.  NOTE: This application is not
    ''' thread safe, and will cause errors to occur if multiple
    ''' threads try to access this at the same time.
    ''' </summary>
    ''' <param name="key">The key to change.</param>
    ''' <param name="value">The value to change the key to.</param>
    Protected Shared Sub ChangeAppSettings(ByVal key As String, ByVal value As String)

        Dim originalConfig As System.IO.FileInfo
        Dim config As New System.Xml.XmlDocument

        ' The running AppDomain's configuration file marks the top of the search: once the loop
        ' has examined that file without finding the key, it gives up.
        originalConfig = New System.IO.FileInfo(AppDomain.CurrentDomain.SetupInformation.ConfigurationFile)

        ' Get the directory of the executing web application
        Dim webDirectory As String = System.Web.HttpContext.Current.Request.MapPath(".")

        ' Loop as many times as is necessary to find the web.config
        ' file.

        Do

            ' Get the directory and look for a web.config file
            Dim webConfigPath As String = System.IO.Path.Combine(webDirectory, "web.config")
            ' Each pass examines one directory, starting at the one mapped from the current
            ' request's path and moving to its parent. For example, a request mapped to
            ' ...\app\admin checks ...\app\admin\web.config, then ...\app\web.config, and so on
            ' upward.
            Dim webConfig As New System.IO.FileInfo(webConfigPath)

            ' If the web.config file exists, then load it and
            ' check to see if it contains the entry we're looking
            ' for.

            If webConfig.Exists Then

                ' Load the web.config file
                config.Load(webConfigPath)

                ' Look for the given key setting.
                Dim node As System.Xml.XmlNode = config.SelectSingleNode( _
                String.Format("/configuration/appSettings/add[@key='{0}']", key))
                ' Load replaces whatever the shared XmlDocument held from a previous pass, so the
                ' node always comes from the file just read. Only a file that has an add element
                ' with this key is rewritten; a web.config without it is left untouched and the
                ' search moves up.
                If Not node Is Nothing Then

                    ' We've found the xml node -- change the value
                    ' attribute and then save the web.config file
                    node.Attributes("value").Value = value

                    ' Save the web.config
                    config.Save(webConfigPath)

                    ' All done
                    Exit Do
                End If
            End If

            ' The web.config file for this web doesn't contain
            ' the file setting, so we look in the next directory
            ' up.

            If String.Compare(webConfig.FullName, originalConfig.FullName, True, CultureInfo.InvariantCulture) = 0 Then
                ' This test runs after the file has already been searched, so the application's
                ' own web.config is still checked before the search stops. The message is HTML
                ' with escaped angle brackets, so the sample appSettings block shows as text on a
                ' page.
                Throw New ApplicationException( _
                String.Format("Can not find the {0} setting in the web.config file. Please add the {0} key to the &lt;appSettings&gt; section like this:<p><pre>&lt;configuration&gt;<br>  &lt;appSettings&gt;<br>    &lt;add key=""{0}"" value="""" /&gt;<br>  &lt;/appSettings&gt;<br>&lt;/configuration&gt;</pre></p>", key))
            End If
            ' At a drive root GetDirectoryName returns Nothing, which VB's = treats as equal to
            ' String.Empty, so the walk stops there instead of looping.
            If System.IO.Path.GetDirectoryName(webDirectory) = String.Empty Then
                Throw New ApplicationException( _
                String.Format("Can not find the {0} setting in the web.config file. Please add the {0} key to the &lt;appSettings&gt; section like this:<p><pre>&lt;configuration&gt;<br>  &lt;appSettings&gt;<br>    &lt;add key=""{0}"" value="""" /&gt;<br>  &lt;/appSettings&gt;<br>&lt;/configuration&gt;</pre></p>", key))
            End If
            ' A directory that is its own parent also ends the walk, so the loop cannot revisit
            ' the same path forever.
            If webDirectory = System.IO.Path.GetDirectoryName(webDirectory) Then
                Throw New ApplicationException( _
                String.Format("Can not find the {0} setting in the web.config file. Please add the {0} key to the &lt;appSettings&gt; section like this:<p><pre>&lt;configuration&gt;<br>  &lt;appSettings&gt;<br>    &lt;add key=""{0}"" value="""" /&gt;<br>  &lt;/appSettings&gt;<br>&lt;/configuration&gt;</pre></p>", key))
            End If

            ' Set the new web directory
            webDirectory = System.IO.Path.GetDirectoryName(webDirectory)

        Loop

    End Sub

    ''' <summary>
    ''' Deletes every tag match and keeps the text between them, e.g. '&lt;b&gt;Hi&lt;/b&gt; there'
    ''' becomes 'Hi there'. '&lt;&gt;' stays, because the pattern needs at least one character
    ''' inside. Passing Nothing makes Regex.Replace throw ArgumentNullException.
    ''' </summary>
    Protected Shared Function RemoveTags(ByVal value As String) As String
        Return tags.Replace(value, String.Empty)
    End Function


    ''' <summary>
    ''' Carries the shipment row and a conflict text. The exception message is the default one,
    ''' because MyBase.New() is called without a message.
    ''' </summary>
    Protected Class MalformedShipmentException
        Inherits ApplicationException

        Private _shipment As ShipperDataset.ShipmentsRow
        Private _conflict As String

        Public Property ConflictText() As String
            Get
                Return _conflict
            End Get
            Set(ByVal Value As String)
                _conflict = Value
            End Set
        End Property

        Public Property Shipment() As ShipperDataset.ShipmentsRow
            Get
                Return _shipment
            End Get
            Set(ByVal Value As ShipperDataset.ShipmentsRow)
                _shipment = Value
            End Set
        End Property

        Public Sub New(ByVal shipment As DataRow, ByVal conflict As String)
            MyBase.New()
            ' DirectCast requires the row to be a ShipperDataset.ShipmentsRow or Nothing. Any
            ' other DataRow type throws InvalidCastException here, before the exception object is
            ' finished.
            _shipment = DirectCast(shipment, ShipperDataset.ShipmentsRow)
            _conflict = conflict
        End Sub
    End Class


    ''' <summary>
    ''' Carries only the shipment row, cast the same way as in MalformedShipmentException.
    ''' </summary>
    Protected Class OrderCancelledException
        Inherits ApplicationException

        Private _shipment As ShipperDataset.ShipmentsRow

        Public Property Shipment() As ShipperDataset.ShipmentsRow
            Get
                Return _shipment
            End Get
            Set(ByVal Value As ShipperDataset.ShipmentsRow)
                _shipment = Value
            End Set
        End Property

        Public Sub New(ByVal shipment As DataRow)
            MyBase.New()
            _shipment = DirectCast(shipment, ShipperDataset.ShipmentsRow)
        End Sub

    End Class


    ''' <summary>
    ''' Stores the shipment row next to separate carrier, pending, method, ship-date and tracking
    ''' values passed in by the thrower, so a handler can set them against the row's own values.
    ''' </summary>
    Protected Class ShipmentStatusMismatchException
        Inherits ApplicationException

        Private _shipment As ShipperDataset.ShipmentsRow
        Private _shipmentCarrier As String
        Private _shipmentIsPending As Boolean
        Private _shipmentMethod As String
        Private _shipmentShipDate As DateTime
        Private _shipmentTrackingNumber As String

        Public Property Shipment() As ShipperDataset.ShipmentsRow
            Get
                Return _shipment
            End Get
            Set(ByVal Value As ShipperDataset.ShipmentsRow)
                _shipment = Value
            End Set
        End Property

        Public Property ShipmentCarrier() As String
            Get
                Return _shipmentCarrier
            End Get
            Set(ByVal Value As String)
                _shipmentCarrier = Value
            End Set
        End Property

        Public Property ShipmentIsPending() As Boolean
            Get
                Return _shipmentIsPending
            End Get
            Set(ByVal Value As Boolean)
                _shipmentIsPending = Value
            End Set
        End Property

        Public Property ShipmentMethod() As String
            Get
                Return _shipmentMethod
            End Get
            Set(ByVal Value As String)
                _shipmentMethod = Value
            End Set
        End Property

        Public Property ShipmentShipDate() As DateTime
            Get
                Return _shipmentShipDate
            End Get
            Set(ByVal Value As DateTime)
                _shipmentShipDate = Value
            End Set
        End Property

        Public Property ShipmentTrackingNumber() As String
            Get
                Return _shipmentTrackingNumber
            End Get
            Set(ByVal Value As String)
                _shipmentTrackingNumber = Value
            End Set
        End Property


        Public Sub New(ByVal shipment As DataRow, ByVal shipmentCarrier As String, ByVal shipmentIsPending As Boolean, ByVal shipmentMethod As String, ByVal shipmentShipDate As DateTime, ByVal shipmentTrackingNumber As String)
            MyBase.New()
            _shipment = DirectCast(shipment, ShipperDataset.ShipmentsRow)
            _shipmentCarrier = shipmentCarrier
            _shipmentIsPending = shipmentIsPending
            ' The assignment order differs from the parameter order, but each field still gets its
            ' matching argument.
            _shipmentShipDate = shipmentShipDate
            _shipmentMethod = shipmentMethod
            _shipmentTrackingNumber = shipmentTrackingNumber
        End Sub
    End Class


    ''' <summary>
    ''' Carries only the shipment row; passing a DataRow of another type fails at the cast.
    ''' </summary>
    Protected Class UnknownShipmentIDException
        Inherits ApplicationException
        Private _shipment As ShipperDataset.ShipmentsRow
        Public Property Shipment() As ShipperDataset.ShipmentsRow
            Get
                Return _shipment
            End Get
            Set(ByVal Value As ShipperDataset.ShipmentsRow)
                _shipment = Value
            End Set
        End Property
        Public Sub New(ByVal shipment As DataRow)
            MyBase.New()
            _shipment = DirectCast(shipment, ShipperDataset.ShipmentsRow)
        End Sub
    End Class


End Class


''' <summary>
''' Describes one carrier/method pairing. It serves as its own IComparable and as an IComparer, so a
''' list can be sorted by the default comparison or by passing an instance as the comparer.
''' </summary>
Public Class ShippingMethod
    Implements IComparable, IComparer

    ' Member variables
    Private _key As String = String.Empty
    ''' <summary>
    ''' Fields start as String.Empty, but the setters accept Nothing; String.Compare and HashPart
    ''' both tolerate Nothing.
    ''' </summary>
    Private _carrier As String = String.Empty
    Private _method As String = String.Empty
    Private _active As Boolean = False

    Public Sub New()
    End Sub


    ''' <summary>
    ''' Key and Active are stored but take no part in comparison, equality or hashing.
    ''' </summary>
    Public Sub New(ByVal key As String, ByVal carrier As String, ByVal method As String, ByVal active As Boolean)
        _key = key
        _carrier = carrier
        _method = method
        _active = active
    End Sub


    Public Property Active() As Boolean
        Get
            Return _active
        End Get
        Set(ByVal Value As Boolean)
            _active = Value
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

    Public Property Key() As String
        Get
            Return _key
        End Get
        Set(ByVal Value As String)
            _key = Value
        End Set
    End Property

    Public Property Method() As String
        Get
            Return _method
        End Get
        Set(ByVal Value As String)
            _method = Value
        End Set
    End Property

    ''' <summary>
    ''' Rejects Nothing and other types first, then defers to Compare with this instance as the left
    ''' side.
    ''' </summary>
    Public Function CompareTo(ByVal obj As Object) As Integer Implements IComparable.CompareTo

        If obj Is Nothing Then
            Throw New ArgumentNullException("obj")
        End If

        If Not TypeOf obj Is ShippingMethod Then
            Throw New ArgumentException("typeof obj is not ShippingMethod")
        End If

        Return Compare(Me, obj)
    End Function

    ''' <summary>
    ''' Ignores the instance it is called on and compares the two arguments. Carrier decides first,
    ''' case-insensitively under the invariant culture, and method breaks ties. For example,
    ''' ('UPS','Ground') against ('ups','Air') ties on carrier, then 'Ground' sorts after 'Air',
    ''' giving a positive result. A Nothing carrier sorts before any text.
    ''' </summary>
    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare

        If x Is Nothing Then
            Throw New ArgumentNullException("x")
        End If

        If y Is Nothing Then
            Throw New ArgumentNullException("y")
        End If

        If Not TypeOf x Is ShippingMethod Then
            Throw New ArgumentException("typeof x is not ShippingMethod")
        End If

        If Not TypeOf y Is ShippingMethod Then
            Throw New ArgumentException("typeof y is not ShippingMethod")
        End If

        Dim carrierCompare As Integer
        Dim shipX As ShippingMethod = DirectCast(x, ShippingMethod)
        Dim shipY As ShippingMethod = DirectCast(y, ShippingMethod)

        carrierCompare = String.Compare(shipX.Carrier, shipY.Carrier, True, System.Globalization.CultureInfo.InvariantCulture)
        If carrierCompare = 0 Then
            Return String.Compare(shipX.Method, shipY.Method, True, System.Globalization.CultureInfo.InvariantCulture)
        Else
            Return carrierCompare
        End If
    End Function

    Public Overrides Function Equals(ByVal obj As Object) As Boolean
        ' Equality means the same carrier and method, ignoring case. Comparing with Nothing or
        ' with another type returns False.
        If obj Is Nothing OrElse Not TypeOf obj Is ShippingMethod Then
            Return False
        End If
        ' Equals relies on CompareTo, so the same carrier/method rule that orders entries also
        ' decides equality. The guard above keeps CompareTo from throwing on a foreign type.
        Return CompareTo(obj) = 0
    End Function

    Public Overrides Function GetHashCode() As Integer
        ' Consistent with Equals: the case-insensitive invariant hasher gives 'UPS' and 'ups' the
        ' same code, matching the comparison. Shifting the method hash by one bit keeps ('A','B')
        ' and ('B','A') from getting the identical code that a plain Xor would always give them.
        Return HashPart(_carrier) Xor (HashPart(_method) << 1)
    End Function

    ''' <summary>
    ''' Nothing maps to 0, so an unset carrier or method hashes without throwing.
    ''' </summary>
    Private Shared Function HashPart(ByVal value As String) As Integer
        If value Is Nothing Then
            Return 0
        End If
        Return StringComparer.InvariantCultureIgnoreCase.GetHashCode(value)
    End Function

End Class


''' <summary>
''' Holds a postal and contact address. The property setters trim text, while the full constructor
''' stores its arguments as given.
''' </summary>
Public Class ShippingAddress
    ' Member variables
    Protected _key As Object = Nothing
    Protected _firstname As String = String.Empty
    Protected _middleinitial As String = String.Empty
    Protected _lastname As String = String.Empty
    Protected _companyname As String = String.Empty
    Protected _street1 As String = String.Empty
    Protected _street2 As String = String.Empty
    Protected _city As String = String.Empty
    Protected _state As String = String.Empty
    Protected _postalcode As String = String.Empty
    Protected _country As String = String.Empty
    Protected _phonenumber As String = String.Empty
    Protected _faxnumber As String = String.Empty
    Protected _emailaddress As String = String.Empty
    ''' <summary>
    ''' New addresses count as residential unless told otherwise.
    ''' </summary>
    Protected _isresidential As Boolean = True

    Public Sub New()
        ' Empty constructor to allow quick and easy creation, and then set
        ' properties manually.
    End Sub

    ''' <summary>
    ''' The key argument is accepted but never stored, so Key stays Nothing until it is assigned
    ''' through the property. Values are written straight to the fields, bypassing the trimming and
    ''' period removal done by the setters.
    ''' </summary>
    Public Sub New( _
    ByVal key As Object, _
    ByVal firstname As String, _
    ByVal middleinitial As String, _
    ByVal lastname As String, _
    ByVal companyname As String, _
    ByVal street1 As String, _
    ByVal street2 As String, _
    ByVal city As String, _
    ByVal state As String, _
    ByVal postalcode As String, _
    ByVal country As String, _
    ByVal phonenumber As String, _
    ByVal faxnumber As String, _
    ByVal emailaddress As String, _
    ByVal isresidential As Boolean)

        ' Key is managed internally.
        _firstname = firstname
        _middleinitial = middleinitial
        _lastname = lastname
        _companyname = companyname
        _street1 = street1
        _street2 = street2
        _city = city
        _state = state
        _postalcode = postalcode
        _country = country
        _phonenumber = phonenumber
        _faxnumber = faxnumber
        _emailaddress = emailaddress
        _isresidential = isresidential
    End Sub

    Public Property Key() As Object
        Get
            Return _key
        End Get
        Set(ByVal Value As Object)
            _key = Value
        End Set
    End Property

    Public Property FirstName() As String
        Get
            Return _firstname
        End Get
        Set(ByVal Value As String)
            ' In VB, Nothing = String.Empty is True, so an empty or Nothing value skips Trim,
            ' which would fail on Nothing. Here and in MiddleInitial, LastName and CompanyName the
            ' value itself is stored, so Nothing stays Nothing; the address and contact setters
            ' below store String.Empty instead.
            If Value = String.Empty Then
                _firstname = Value
            Else
                _firstname = Value.Trim()
            End If
        End Set
    End Property

    Public Property MiddleInitial() As String
        Get
            Return _middleinitial
        End Get
        Set(ByVal Value As String)
            If Value = String.Empty Then
                _middleinitial = Value
            Else
                ' Trims and drops every period, so ' J. ' is stored as 'J'. GetFullName adds the
                ' period back.
                _middleinitial = Value.Trim().Replace(".", "")
            End If
        End Set
    End Property

    Public Property LastName() As String
        Get
            Return _lastname
        End Get
        Set(ByVal Value As String)
            If Value = String.Empty Then
                _lastname = Value
            Else
                _lastname = Value.Trim()
            End If
        End Set
    End Property

    Public Property CompanyName() As String
        Get
            Return _companyname
        End Get
        Set(ByVal Value As String)
            If Value = String.Empty Then
                _companyname = Value
            Else
                _companyname = Value.Trim()
            End If
        End Set
    End Property

    Public Property Street1() As String
        Get
            Return _street1
        End Get
        Set(ByVal Value As String)
            If Value = String.Empty Then
                _street1 = String.Empty
            Else
                _street1 = Value.Trim()
            End If
        End Set
    End Property

    Public Property Street2() As String
        Get
            Return _street2
        End Get
        Set(ByVal Value As String)
            If Value = String.Empty Then
                _street2 = String.Empty
            Else
                _street2 = Value.Trim()
            End If
        End Set
    End Property

    Public Property City() As String
        Get
            Return _city
        End Get
        Set(ByVal Value As String)
            If Value = String.Empty Then
                _city = String.Empty
            Else
                _city = Value.Trim()
            End If
        End Set
    End Property

    Public Property State() As String
        Get
            Return _state
        End Get
        Set(ByVal Value As String)
            If Value = String.Empty Then
                _state = String.Empty
            Else
                _state = Value.Trim()
            End If
        End Set
    End Property

    Public Property PostalCode() As String
        Get
            Return _postalcode
        End Get
        Set(ByVal Value As String)
            If Value = String.Empty Then
                _postalcode = String.Empty
            Else
                _postalcode = Value.Trim()
            End If
        End Set
    End Property

    Public Property Country() As String
        Get
            Return _country
        End Get
        Set(ByVal Value As String)
            If Value = String.Empty Then
                _country = String.Empty
            Else
                _country = Value.Trim()
            End If
        End Set
    End Property

    Public Property PhoneNumber() As String
        Get
            Return _phonenumber
        End Get
        Set(ByVal Value As String)
            If Value = String.Empty Then
                _phonenumber = String.Empty
            Else
                _phonenumber = Value.Trim()
            End If
        End Set
    End Property

    Public Property FaxNumber() As String
        Get
            Return _faxnumber
        End Get
        Set(ByVal Value As String)
            If Value = String.Empty Then
                _faxnumber = String.Empty
            Else
                _faxnumber = Value.Trim()
            End If
        End Set
    End Property

    Public Property EmailAddress() As String
        Get
            Return _emailaddress
        End Get
        Set(ByVal Value As String)
            If Value = String.Empty Then
                _emailaddress = String.Empty
            Else
                _emailaddress = Value.Trim()
            End If
        End Set
    End Property

    Public Property IsResidential() As Boolean
        Get
            Return _isresidential
        End Get
        Set(ByVal Value As Boolean)
            _isresidential = Value
        End Set
    End Property

    ''' <summary>
    ''' Joins the non-empty name parts with spaces and adds a period after the middle initial:
    ''' 'John', 'Q', 'Public' gives 'John Q. Public'. With no last name the trailing space is
    ''' trimmed, so 'John' alone gives 'John'. Nothing parts compare equal to String.Empty in VB and
    ''' are skipped. The company name is never included.
    ''' </summary>
    Public Function GetFullName() As String
        Dim fullname As StringBuilder = New StringBuilder
        If _firstname <> String.Empty Then fullname.AppendFormat("{0} ", _firstname)
        If _middleinitial <> String.Empty Then fullname.AppendFormat("{0}. ", _middleinitial)
        If _lastname <> String.Empty Then fullname.Append(_lastname)

        Return fullname.ToString.Trim
    End Function


End Class
