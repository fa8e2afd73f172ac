' Holds the per-store shipping settings, a bindable list of them, and two configuration section
' handlers that turn XML into a ShipperConfiguration object. StoreConfig raises InfoChanged from a
' setter only when the stored value actually changes. StoreConfigCollection attaches its own
' handler to each item's InfoChanged as items are inserted or replaced, and detaches it on removal
' or clear. It relays each such change as a ListChanged ItemChanged event carrying the item's
' index, so a bound list sees edits made inside an item as well as adds and removes. Both classes
' clone deeply enough that a copy can be edited without touching the original.
Imports System.ComponentModel
Imports GaldeVan.ApplicationBlocks.ConfigurationManagement
Imports System.Text.RegularExpressions
Imports System.Xml.Serialization

''' <summary>
''' Typed list of StoreConfig built on CollectionBase; every insert, set and remove passes through
''' the validation and event hooks near the end of the class, and sorting and searching through
''' IBindingList are not offered.
''' </summary>
Public Class StoreConfigCollection
	Inherits CollectionBase
	Implements IBindingList, ICloneable
#Region "Implementation Of IBindingList"
	''' <summary>
	''' Orders stores by Name with String.Compare's default case-sensitive, current-culture rules,
	''' which differ from the case-insensitive matching used by the name lookups below.
	''' </summary>
	Private Class StoreConfigSorter
        Implements IComparer

        ''' <summary>
        ''' Both arguments are cast directly, so anything that is not a StoreConfig throws
        ''' InvalidCastException during the sort.
        ''' </summary>
        Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements System.Collections.IComparer.Compare
            Dim sx As StoreConfig = CType(x, StoreConfig)
            Dim sy As StoreConfig = CType(y, StoreConfig)

            Return String.Compare(sx.Name, sy.Name)
        End Function
	End Class

#Region "Properties"
	''' <summary>
	''' Edit, add and remove are all reported as allowed to binding consumers.
	''' </summary>
	Public ReadOnly Property AllowEdit() As Boolean _
	  Implements IBindingList.AllowEdit
		Get
			Return True
		End Get
	End Property

	Public ReadOnly Property AllowNew() As Boolean _
	  Implements IBindingList.AllowNew
		Get
			Return True
		End Get
	End Property

	Public ReadOnly Property AllowRemove() As Boolean _
	  Implements IBindingList.AllowRemove
		Get
			Return True
		End Get
	End Property

	''' <summary>
	''' True because the collection raises ListChanged itself from the CollectionBase completion
	''' hooks and from item InfoChanged events.
	''' </summary>
	Public ReadOnly Property SupportsChangeNotification() As Boolean _
	  Implements IBindingList.SupportsChangeNotification
		Get
			Return True
		End Get
	End Property

	''' <summary>
	''' With searching and sorting reported as unsupported, the sort and index members below all
	''' throw NotSupportedException, so callers should check these flags first.
	''' </summary>
	Public ReadOnly Property SupportsSearching() As Boolean _
	  Implements IBindingList.SupportsSearching
		Get
			Return False
		End Get
	End Property

	Public ReadOnly Property SupportsSorting() As Boolean _
	  Implements IBindingList.SupportsSorting
		Get
			Return False
		End Get
	End Property

	Public Function AddNew() As Object _
	  Implements IBindingList.AddNew
	End Function

	''' <summary>
	''' Throws even though reading it is harmless; consumers must rely on SupportsSorting being
	''' False rather than reading this.
	''' </summary>
	Public ReadOnly Property IsSorted() As Boolean Implements System.ComponentModel.IBindingList.IsSorted
		Get
			Throw New NotSupportedException
		End Get
	End Property

	Public ReadOnly Property SortDirection() As ListSortDirection Implements System.ComponentModel.IBindingList.SortDirection
		Get
			Throw New NotSupportedException
		End Get
	End Property

	Public ReadOnly Property SortProperty() As PropertyDescriptor Implements System.ComponentModel.IBindingList.SortProperty
		Get
			Throw New NotSupportedException
		End Get
	End Property

    Public Sub AddIndex(ByVal prop As PropertyDescriptor) Implements System.ComponentModel.IBindingList.AddIndex
        Throw New NotSupportedException
    End Sub

    Public Sub ApplySort(ByVal prop As PropertyDescriptor, ByVal direction As ListSortDirection) Implements System.ComponentModel.IBindingList.ApplySort
        Throw New NotSupportedException
    End Sub

    Public Function Find(ByVal prop As PropertyDescriptor, ByVal key As Object) As Integer Implements System.ComponentModel.IBindingList.Find
        Throw New NotSupportedException
    End Function

    Public Sub RemoveIndex(ByVal prop As PropertyDescriptor) Implements System.ComponentModel.IBindingList.RemoveIndex
        Throw New NotSupportedException
	End Sub

	Public Sub RemoveSort() Implements IBindingList.RemoveSort
		Throw New NotSupportedException
	End Sub

    ''' <summary>
    ''' Raised for adds, deletes and replacements, and also when a contained StoreConfig raises
    ''' InfoChanged.
    ''' </summary>
    Public Event ListChanged(ByVal sender As Object, ByVal e As ListChangedEventArgs) Implements IBindingList.ListChanged

	''' <summary>
	''' Runs after CollectionBase has stored the item, so the index reported is the item's final
	''' position.
	''' </summary>
	Protected Overrides Sub OnInsertComplete(ByVal index As Integer, ByVal value As Object)
		RaiseEvent ListChanged(Me, New ListChangedEventArgs(System.ComponentModel.ListChangedType.ItemAdded, index))
	End Sub

	Protected Overrides Sub OnRemoveComplete(ByVal index As Integer, ByVal value As Object)
		RaiseEvent ListChanged(Me, New ListChangedEventArgs(System.ComponentModel.ListChangedType.ItemDeleted, index))
	End Sub

	Protected Overrides Sub OnSetComplete(ByVal index As Integer, ByVal oldValue As Object, ByVal newValue As Object)
		RaiseEvent ListChanged(Me, New ListChangedEventArgs(System.ComponentModel.ListChangedType.ItemChanged, index))
	End Sub

	''' <summary>
	''' Handler attached to every contained item's InfoChanged; the index comes from IndexOf on the
	''' sender, so if the same instance is held twice the first position is reported.
	''' </summary>
	Private Sub StoreConfigChanged(ByVal sender As Object, ByVal e As EventArgs)
		RaiseEvent ListChanged(Me, New ListChangedEventArgs(ListChangedType.ItemChanged, Me.List.IndexOf(sender)))
    End Sub

    ''' <summary>
    ''' Each item is cloned and added through Add, so the copy holds independent StoreConfig objects
    ''' whose InfoChanged events are wired to the new collection, not this one.
    ''' </summary>
    Public Function Clone() As Object Implements System.ICloneable.Clone
        Dim clonedCollection As New StoreConfigCollection
        For Each s As StoreConfig In Me
            clonedCollection.Add(DirectCast(s.Clone, StoreConfig))
        Next
        Return clonedCollection
    End Function
#End Region
#End Region

	''' <summary>
	''' Looks a store up by name without regard to case, using the invariant culture; the getter
	''' returns Nothing when no name matches.
	''' </summary>
	Default Public Property Item(ByVal name As String) As StoreConfig
		Get
			Dim idx As Integer = IndexOf(name)
			If idx > -1 Then
				Return CType(Me.List(idx), StoreConfig)
			Else
				Return Nothing
			End If
		End Get
		Set(ByVal Value As StoreConfig)
			' Replaces the first match or appends, without checking that the new value's Name
			' equals the key; e.g. setting item "A" to a store named "B" when no "A" exists
			' appends "B", and a later lookup of "A" still returns Nothing.
			Dim idx As Integer = IndexOf(name)
			If idx > -1 Then
				Me.List(idx) = Value
			Else
				Me.List.Add(Value)
			End If
		End Set
	End Property

    ''' <summary>
    ''' Positional access through List, so an out-of-range index throws and a set runs OnSet and
    ''' OnValidate.
    ''' </summary>
    Default Public Property Item(ByVal index As Integer) As StoreConfig
        Get
            Return CType(Me.List(index), StoreConfig)
        End Get
        Set(ByVal Value As StoreConfig)
            List(index) = Value
        End Set
    End Property

    ''' <summary>
    ''' Returns a new ArrayList snapshot ordered by Name; the collection's own order is unchanged
    ''' and no ListChanged is raised.
    ''' </summary>
    Public Function Sorted() As ArrayList
        Dim sortedList As New ArrayList
        sortedList.AddRange(Me.List)
        sortedList.Sort(New StoreConfigSorter)
        Return sortedList
    End Function

    ''' <summary>
    ''' Going through List rather than InnerList makes CollectionBase run OnValidate and OnInsert,
    ''' which attach the change handler before the item is stored.
    ''' </summary>
    Public Function Add(ByVal value As StoreConfig) As Integer
        Return List.Add(value)
    End Function

    ''' <summary>
    ''' StoreConfig does not override Equals, so this finds the position of the same instance, not
    ''' an equal-looking copy.
    ''' </summary>
    Public Function IndexOf(ByVal value As StoreConfig) As Integer
        Return MyBase.List.IndexOf(value)
    End Function

    ''' <summary>
    ''' Linear scan that returns the first case-insensitive match or -1; the key is not cleaned the
    ''' way the Name setter cleans names, so "Main-Store" does not find a store whose name was
    ''' stored as "MainStore".
    ''' </summary>
    Public Function IndexOf(ByVal name As String) As Integer
        For i As Integer = 0 To List.Count - 1
            If String.Compare(CType(List(i), StoreConfig).Name, name, True, System.Globalization.CultureInfo.InvariantCulture) = 0 Then
                Return i
            End If
        Next
        Return -1
    End Function

    Public Sub Insert(ByVal index As Integer, ByVal value As StoreConfig)
        MyBase.List.Insert(index, value)
    End Sub

    Public Sub Remove(ByVal value As StoreConfig)
        MyBase.List.Remove(value)
    End Sub

    Public Function Contains(ByVal value As StoreConfig) As Boolean
        Return MyBase.List.Contains(value)
    End Function

    ''' <summary>
    ''' Also case-insensitive, but it uses the current culture rather than the invariant culture
    ''' used by IndexOf(String), so the two can disagree for culture-specific letters.
    ''' </summary>
    Public Function Contains(ByVal name As String) As Boolean
        Dim store As StoreConfig
        For Each store In MyBase.List
            If String.Compare(store.Name, name, True) = 0 Then Return True
        Next
        Return False
	End Function
	''' <summary>
	''' When Count is 0 the bound is -1, which in Visual Basic declares an empty array, so an empty
	''' collection yields a zero-length array.
	''' </summary>
	Public Function ToArray() As StoreConfig()
		Dim arr(Count - 1) As StoreConfig
		MyBase.List.CopyTo(arr, 0)
		Return arr
	End Function

    ''' <summary>
    ''' The exact type must be StoreConfig in the collection's own namespace, so subclasses are
    ''' rejected; the handler is attached here, before the item is stored, so that its later changes
    ''' reach ListChanged.
    ''' </summary>
    Protected Overloads Overrides Sub OnInsert(ByVal index As Integer, ByVal value As Object)
        If value.GetType IsNot Type.GetType(Me.GetType.Namespace & ".StoreConfig") Then
            Throw New ArgumentException("value must be of type StoreConfig.", "value")
        End If
        AddHandler CType(value, StoreConfig).InfoChanged, AddressOf StoreConfigChanged
    End Sub

    ''' <summary>
    ''' Detaching here means a removed store no longer raises ListChanged on this collection when it
    ''' is edited elsewhere.
    ''' </summary>
    Protected Overloads Overrides Sub OnRemove(ByVal index As Integer, ByVal value As Object)
        If value.GetType IsNot Type.GetType(Me.GetType.Namespace & ".StoreConfig") Then
            Throw New ArgumentException("value must be of type StoreConfig.", "value")
        End If
        RemoveHandler CType(value, StoreConfig).InfoChanged, AddressOf StoreConfigChanged
    End Sub

    ''' <summary>
    ''' Moves the change handler from the replaced item to the new one, so only items currently in
    ''' the list report changes.
    ''' </summary>
    Protected Overloads Overrides Sub OnSet(ByVal index As Integer, ByVal oldValue As Object, ByVal newValue As Object)
        If newValue.GetType IsNot Type.GetType(Me.GetType.Namespace & ".StoreConfig") Then
            Throw New ArgumentException("newValue must be of type StoreConfig.", "newValue")
        End If
        RemoveHandler CType(oldValue, StoreConfig).InfoChanged, AddressOf StoreConfigChanged
        AddHandler CType(newValue, StoreConfig).InfoChanged, AddressOf StoreConfigChanged
    End Sub

    ''' <summary>
    ''' Runs before CollectionBase empties the inner list, which is why the items can still be
    ''' enumerated to detach their handlers; OnClearComplete is not overridden, so clearing raises
    ''' no ListChanged.
    ''' </summary>
    Protected Overrides Sub OnClear()
        For Each s As StoreConfig In Me.InnerList
            RemoveHandler s.InfoChanged, AddressOf StoreConfigChanged
        Next
    End Sub

    ''' <summary>
    ''' CollectionBase calls this before every insert, set and remove, applying the same exact-type
    ''' rule as the hooks above.
    ''' </summary>
    Protected Overloads Overrides Sub OnValidate(ByVal value As Object)
        If value.GetType IsNot Type.GetType(Me.GetType.Namespace & ".StoreConfig") Then
            Throw New ArgumentException("value must be of type StoreConfig.")
        End If
    End Sub
End Class
''' <summary>
''' Settings for one store; each scalar setter raises InfoChanged only when the stored value
''' changes, while the collection-valued properties are exposed as references whose contents can
''' change without any event.
''' </summary>
Public Class StoreConfig
    Implements ICloneable
    Public Event InfoChanged As EventHandler

#Region " Attributes "

    ''' <summary>
    ''' Floor for ServiceTimeout; the timeout field starts at this value, 8 minutes.
    ''' </summary>
    Private _minimumTimeout As TimeSpan = TimeSpan.FromMinutes(8)
    Private _applyStyleToShipments As Boolean = False
    ''' <summary>
    ''' Created here and given two flags in the constructor, so a new store moves paid orders and
    ''' paid backorders by default.
    ''' </summary>
    Private _autoProcessShipments As New AutoProcessOptions
    Private _defaultResidentialFlag As Boolean = True
    Private _electronicScaleInUse As Boolean = False
    Private _httpPassword As String = String.Empty
	Private _httpProxyPassword As String = String.Empty
	Private _httpProxyUsername As String = String.Empty
	Private _httpProxyUseCredentials As Boolean = False
    Private _httpUseCredentials As Boolean = False
    Private _httpUsername As String = String.Empty
    Private _includeAllDropShipments As Boolean = True
    Private _includeDirectShipments As Boolean = True
    Private _includeDropShipments As Boolean = True
    ''' <summary>
    ''' Drop shipper names consulted by GetDropShipperFilters only when drop shipments are included
    ''' but not all of them.
    ''' </summary>
    Private _includeDropShippers As New StringCollection
    Private _includeInSendReceiveAll As Boolean = True
    Private _name As String = String.Empty
    Private _shipmentMethodTranslations As New ShipmentMethodTranslationCollection
    Private _servicePassword As String = String.Empty
    Private _servicePath As String = String.Empty
    Private _serviceSerialNumber As String = String.Empty
    Private _serviceTimeout As TimeSpan = _minimumTimeout
    Private _serviceType As String = String.Empty
    Private _serviceUsername As String = String.Empty
    Private _serviceVersion As String = String.Empty
    Private _shipmentStyle As String = String.Empty
    Private _storeEmail As String = String.Empty
    Private _storeName As String = String.Empty
    Private _storeVersion As String = String.Empty

    Public Sub New()
        MyBase.New()
        ' Sets the defaults on the options object created by the field initializer; replacing
        ' AutoProcessShipments later discards these.
        With _autoProcessShipments
            .MovePaidOrders = True
            .MovePaidBackorders = True
        End With
    End Sub
#End Region

#Region " Properties "
    Public Property ApplyStyleToShipments() As Boolean
        Get
            Return _applyStyleToShipments
        End Get
        Set(ByVal Value As Boolean)
            If _applyStyleToShipments <> Value Then
                _applyStyleToShipments = Value
                RaiseEvent InfoChanged(Me, EventArgs.Empty)
            End If
        End Set
    End Property
    ''' <summary>
    ''' Compared by reference, so assigning a different object with identical contents still raises
    ''' InfoChanged, and changing the returned object's members raises nothing.
    ''' </summary>
    Public Property AutoProcessShipments() As AutoProcessOptions
        Get
            Return _autoProcessShipments
        End Get
        Set(ByVal Value As AutoProcessOptions)
            If _autoProcessShipments IsNot Value Then
                _autoProcessShipments = Value
                RaiseEvent InfoChanged(Me, EventArgs.Empty)
            End If
        End Set
    End Property
    Public Property DefaultResidentialFlag() As Boolean
        Get
            Return _defaultResidentialFlag
        End Get
        Set(ByVal Value As Boolean)
            If _defaultResidentialFlag <> Value Then
                _defaultResidentialFlag = Value
                RaiseEvent InfoChanged(Me, EventArgs.Empty)
            End If
        End Set
    End Property
    Public Property ElectronicScaleInUse() As Boolean
        Get
            Return _electronicScaleInUse
        End Get
        Set(ByVal Value As Boolean)
            If _electronicScaleInUse <> Value Then
                _electronicScaleInUse = Value
                RaiseEvent InfoChanged(Me, EventArgs.Empty)
            End If
        End Set
	End Property
	''' <summary>Gets or sets the password used to log into any HTTP sites (SOAP, proxy).</summary>
	Public Property HttpPassword() As String
		Get
			Return _httpPassword
		End Get
		Set(ByVal Value As String)
            ' Visual Basic's string inequality treats Nothing as equal to an empty string, so
            ' assigning Nothing while the value is empty keeps the empty string and raises no
            ' event; the other string setters behave the same way.
            If _httpPassword <> Value Then
                _httpPassword = Value
                RaiseEvent InfoChanged(Me, EventArgs.Empty)
            End If
		End Set
	End Property
	''' <summary>Gets or sets the password used to log into a proxy.</summary>
	Public Property HttpProxyPassword() As String
		Get
			Return _httpProxyPassword
		End Get
		Set(ByVal Value As String)
            If _httpProxyPassword <> Value Then
                _httpProxyPassword = Value
                RaiseEvent InfoChanged(Me, EventArgs.Empty)
            End If
		End Set
	End Property

	''' <summary>Gets or sets the username used to log into a proxy.</summary>
	Public Property HttpProxyUsername() As String
		Get
			Return _httpProxyUsername
		End Get
		Set(ByVal Value As String)
            If _httpProxyUsername <> Value Then
                _httpProxyUsername = Value
                RaiseEvent InfoChanged(Me, EventArgs.Empty)
            End If
		End Set
	End Property
	''' <summary>Gets or sets whether or not <seealso cref="HttpProxyUsername"/> and <seealso cref="HttpProxyPassword"/> are used.</summary>
	Public Property HttpProxyUseCredentials() As Boolean
		Get
			Return _httpProxyUseCredentials
		End Get
		Set(ByVal Value As Boolean)
            If _httpProxyUseCredentials <> Value Then
                _httpProxyUseCredentials = Value
                RaiseEvent InfoChanged(Me, EventArgs.Empty)
            End If
		End Set
	End Property
	''' <summary>Gets or sets whether or not <seealso cref="HttpPassword"/> and <seealso cref="HttpUsername"/> are used.</summary>
	Public Property HttpUseCredentials() As Boolean
		Get
			Return _httpUseCredentials
		End Get
		Set(ByVal Value As Boolean)
            If _httpUseCredentials <> Value Then
                _httpUseCredentials = Value
                RaiseEvent InfoChanged(Me, EventArgs.Empty)
            End If
		End Set
	End Property
	''' <summary>Gets or sets the username used to log into any HTTP sites (SOAP, proxy).</summary>
	Public Property HttpUsername() As String
		Get
			Return _httpUsername
		End Get
		Set(ByVal Value As String)
            If _httpUsername <> Value Then
                _httpUsername = Value
                RaiseEvent InfoChanged(Me, EventArgs.Empty)
            End If
		End Set
	End Property

    Public Property IncludeAllDropShipments() As Boolean
        Get
            Return _includeAllDropShipments
        End Get
        Set(ByVal Value As Boolean)
            If _includeAllDropShipments <> Value Then
                _includeAllDropShipments = Value
                RaiseEvent InfoChanged(Me, EventArgs.Empty)
            End If
        End Set
    End Property
    Public Property IncludeDirectShipments() As Boolean
        Get
            Return _includeDirectShipments
        End Get
        Set(ByVal Value As Boolean)
            If _includeDirectShipments <> Value Then
                _includeDirectShipments = Value
                RaiseEvent InfoChanged(Me, EventArgs.Empty)
            End If
        End Set
    End Property
    Public Property IncludeDropShipments() As Boolean
        Get
            Return _includeDropShipments
        End Get
        Set(ByVal Value As Boolean)
            If _includeDropShipments <> Value Then
                _includeDropShipments = Value
                RaiseEvent InfoChanged(Me, EventArgs.Empty)
            End If
        End Set
    End Property
    ''' <summary>
    ''' Read-only reference; callers add and remove names directly in the returned list, and those
    ''' edits raise no InfoChanged.
    ''' </summary>
    Public ReadOnly Property IncludeDropShippers() As StringCollection
        Get
            Return _includeDropShippers
        End Get
    End Property
    Public Property IncludeInSendReceiveAll() As Boolean
        Get
            Return _includeInSendReceiveAll
        End Get
        Set(ByVal Value As Boolean)
            If _includeInSendReceiveAll <> Value Then
                _includeInSendReceiveAll = Value
                RaiseEvent InfoChanged(Me, EventArgs.Empty)
            End If
        End Set
    End Property
    Public Property Name() As String
        Get
            Return _name
        End Get
        Set(ByVal Value As String)
            ' Removes every non-word character except the space, and each Replace removes all
            ' occurrences of that character; e.g. "Main-Store #1" becomes "MainStore 1", while
            ' letters, digits and underscores are kept.
            If Value IsNot Nothing Then
                For Each m As Match In Regex.Matches(Value, "[\W\{~]")
                    If m.Value <> " " Then Value = Value.Replace(m.Value, String.Empty)
                Next
            End If
            ' The comparison uses the cleaned value, so assigning a name that cleans to the
            ' current name raises no event.
            If _name <> Value Then
                _name = Value
                RaiseEvent InfoChanged(Me, EventArgs.Empty)
            End If
        End Set
	End Property
	Public Property ServicePassword() As String
		Get
			Return _servicePassword
		End Get
		Set(ByVal Value As String)
			' Trimming happens before the comparison, so " abc " and "abc" count as the same
			' password.
			If Value IsNot Nothing Then
				Value = Value.Trim()
			End If
			If _servicePassword <> Value Then
				_servicePassword = Value
                RaiseEvent InfoChanged(Me, EventArgs.Empty)
			End If
		End Set
	End Property
	Public Property ServicePath() As String
		Get
			Return _servicePath
		End Get
		Set(ByVal Value As String)
			If _servicePath <> Value Then
				_servicePath = Value
                RaiseEvent InfoChanged(Me, EventArgs.Empty)
			End If
		End Set
	End Property
	Public Property ServiceSerialNumber() As String
		Get
			Return _serviceSerialNumber
		End Get
		Set(ByVal Value As String)
			' The comparison uses the raw value but the upper-cased value is stored, so assigning
			' "abc" over "ABC" stores "ABC" again and still raises InfoChanged.
			If _serviceSerialNumber <> Value Then
				_serviceSerialNumber = Value.ToUpper
                RaiseEvent InfoChanged(Me, EventArgs.Empty)
			End If
		End Set
	End Property
	Public Property ServiceTimeout() As TimeSpan
		Get
			Return _serviceTimeout
		End Get
		Set(ByVal Value As TimeSpan)
			' Values below the minimum are raised to it; e.g. setting 5 minutes stores 8 minutes,
			' and if the timeout was already 8 minutes the event is still raised because 5 differs
			' from 8.
			If _serviceTimeout.CompareTo(Value) <> 0 Then
				If Value.CompareTo(_minimumTimeout) < 0 Then
					_serviceTimeout = _minimumTimeout
				Else
					_serviceTimeout = Value
				End If
                RaiseEvent InfoChanged(Me, EventArgs.Empty)
			End If
		End Set
	End Property
	Public Property ServiceType() As String
		Get
			Return _serviceType
		End Get
		Set(ByVal Value As String)
			If _serviceType <> Value Then
				_serviceType = Value
                RaiseEvent InfoChanged(Me, EventArgs.Empty)
			End If
		End Set
    End Property

    ''' <summary>
    ''' Shares its backing field with ServicePath; empty input skips the URL handling because
    ''' UriBuilder cannot parse it, and Nothing compares equal to empty and is skipped as well.
    ''' </summary>
    <Obsolete()> _
	Public Property ServiceUrl() As String
		Get
			Return _servicePath
		End Get
		Set(ByVal Value As String)
			If Value <> String.Empty Then
				' A URL naming an .asmx file, matched in any case, is cut back to the directory
				' that Path.GetDirectoryName computes from its path, so only the directory part is
				' stored.
				If Value.ToLower.EndsWith(".asmx") Then
					Dim ub As New UriBuilder(Value)
					ub.Path = System.IO.Path.GetDirectoryName(ub.Path)
					Value = ub.Uri.ToString
				End If
			End If
			If _servicePath <> Value Then
				_servicePath = Value
                RaiseEvent InfoChanged(Me, EventArgs.Empty)
			End If
		End Set
	End Property
    ''' <summary>Gets or sets whether or not the service uses credentials.</summary>
    ''' <remarks>This property has been superseded by <see cref="HttpUseCredentials"/>, which references the
    ''' credentials by their standard name.</remarks>
    <Obsolete("Use HttpUseCredentials instead.")> _
    Public Property ServiceUseCredentials() As Boolean
        Get
            Return HttpUseCredentials
        End Get
        Set(ByVal Value As Boolean)
            HttpUseCredentials = Value
        End Set
    End Property
    Public Property ServiceUsername() As String
        Get
            Return _serviceUsername
        End Get
        Set(ByVal Value As String)
            ' Trimmed before comparison, as with ServicePassword.
            If Value IsNot Nothing Then
                Value = Value.Trim()
            End If
            If _serviceUsername <> Value Then
                _serviceUsername = Value
                RaiseEvent InfoChanged(Me, EventArgs.Empty)
            End If
        End Set
    End Property
    Public Property ServiceVersion() As String
        Get
            Return _serviceVersion
        End Get
        Set(ByVal Value As String)
            If _serviceVersion <> Value Then
                _serviceVersion = Value
                RaiseEvent InfoChanged(Me, EventArgs.Empty)
            End If
        End Set
    End Property
    ''' <summary>
    ''' Read-only reference; translations are added and removed on the returned collection without
    ''' raising InfoChanged.
    ''' </summary>
    Public ReadOnly Property ShipmentMethodTranslations() As ShipmentMethodTranslationCollection
        Get
            Return _shipmentMethodTranslations
        End Get
    End Property
    Public Property ShipmentStyle() As String
        Get
            Return _shipmentStyle
        End Get
        Set(ByVal Value As String)
            If _shipmentStyle <> Value Then
                _shipmentStyle = Value
                RaiseEvent InfoChanged(Me, EventArgs.Empty)
            End If
        End Set
    End Property
    Public Property StoreEmail() As String
        Get
            Return _storeEmail
        End Get
        Set(ByVal Value As String)
            If _storeEmail <> Value Then
                _storeEmail = Value
                RaiseEvent InfoChanged(Me, EventArgs.Empty)
            End If
        End Set
    End Property
    Public Property StoreName() As String
        Get
            Return _storeName
        End Get
        Set(ByVal Value As String)
            If _storeName <> Value Then
                _storeName = Value
                RaiseEvent InfoChanged(Me, EventArgs.Empty)
            End If
        End Set
    End Property
    Public Property StoreVersion() As String
        Get
            Return _storeVersion
        End Get
        Set(ByVal Value As String)
            If _storeVersion <> Value Then
                _storeVersion = Value
                RaiseEvent InfoChanged(Me, EventArgs.Empty)
            End If
        End Set
    End Property
#End Region

#Region " Methods "
    ''' <summary>
    ''' Builds an ordered list of filter tokens: first "+" or "-" for direct shipments, then "+*"
    ''' when all drop shipments are included, otherwise "-*" followed by one "+name" token per
    ''' listed shipper when drop shipments are included, or a lone "-*" when they are not. E.g.
    ''' direct on, drop on, not all, shippers A and B gives "+", "-*", "+A", "+B".
    ''' </summary>
    Public Function GetDropShipperFilters() As String()
        Dim filters As New ArrayList

        If IncludeDirectShipments Then filters.Add("+") Else filters.Add("-")
        If IncludeDropShipments Then
            If IncludeAllDropShipments Then
                filters.Add("+*")
            Else
                filters.Add("-*")
                For Each dropShipper As String In IncludeDropShippers
                    filters.Add("+" & dropShipper)
                Next
            End If
        Else
            filters.Add("-*")
        End If
        ' ArrayList.ToArray with the String type produces a String array, so the result has at
        ' least two entries.
        Return filters.ToArray(GetType(String))
    End Function

    ''' <summary>
    ''' Copies through the public setters, so the copy's values pass the same cleaning and clamping;
    ''' values already stored this way come through unchanged, and events raised on the fresh copy
    ''' have no subscribers yet.
    ''' </summary>
    Public Function Clone() As Object Implements System.ICloneable.Clone
        Dim clonedStore As New StoreConfig

        ' The options object and each translation are cloned rather than shared, so editing the
        ' copy does not alter this store.
        clonedStore.AutoProcessShipments = CType(Me.AutoProcessShipments.Clone, AutoProcessOptions)
        For Each s As ShipmentMethodTranslation In Me.ShipmentMethodTranslations
            clonedStore.ShipmentMethodTranslations.Add(CType(s.Clone, ShipmentMethodTranslation))
        Next
        clonedStore.ApplyStyleToShipments = Me.ApplyStyleToShipments
        clonedStore.DefaultResidentialFlag = Me.DefaultResidentialFlag
        clonedStore.ElectronicScaleInUse = Me.ElectronicScaleInUse
        clonedStore.HttpPassword = Me.HttpPassword
        clonedStore.HttpProxyPassword = Me.HttpProxyPassword
        clonedStore.HttpProxyUseCredentials = Me.HttpProxyUseCredentials
        clonedStore.HttpProxyUsername = Me.HttpProxyUsername
        clonedStore.HttpUseCredentials = Me.HttpUseCredentials
        clonedStore.HttpUsername = Me.HttpUsername
        clonedStore.IncludeAllDropShipments = Me.IncludeAllDropShipments
        clonedStore.IncludeDirectShipments = Me.IncludeDirectShipments
        clonedStore.IncludeDropShipments = Me.IncludeDropShipments
        ' The names are copied as strings into the copy's own list, so the two stores' drop
        ' shipper lists stay independent.
        clonedStore.IncludeDropShippers.Clear()
        clonedStore.IncludeDropShippers.AddRange(Me.IncludeDropShippers.ToArray)
        clonedStore.IncludeInSendReceiveAll = Me.IncludeInSendReceiveAll
        clonedStore.Name = Me.Name
        clonedStore.ServicePassword = Me.ServicePassword
        clonedStore.ServiceSerialNumber = Me.ServiceSerialNumber
        clonedStore.ServiceTimeout = Me.ServiceTimeout
        clonedStore.ServiceType = Me.ServiceType
        clonedStore.ServicePath = Me.ServicePath
        clonedStore.ServiceUsername = Me.ServiceUsername
        clonedStore.ServiceVersion = Me.ServiceVersion
        clonedStore.ShipmentStyle = Me.ShipmentStyle
        clonedStore.StoreEmail = Me.StoreEmail
        clonedStore.StoreName = Me.StoreName
        clonedStore.StoreVersion = Me.StoreVersion

        Return clonedStore
    End Function
#End Region
End Class
''' <summary>
''' Reads a ShipperConfiguration from a configuration section and writes one back, using a single
''' XmlSerializer created in the constructor.
''' </summary>
<System.Runtime.InteropServices.ComVisible(False)> _
Public Class ShipperConfigurationHandler
    Implements IConfigurationSectionHandlerWriter

    Dim _xs As XmlSerializer
    Public Sub New()
        MyBase.New()
		Try
			' Building the serializer fails if ShipperConfiguration cannot be serialized;
			' Debug.Fail reports it in debug builds, and Throw rethrows the original exception.
			_xs = New XmlSerializer(GetType(ShipperConfiguration))
        Catch ex As Exception
            System.Diagnostics.Debug.Fail(ex.ToString())
            Throw
		End Try
	End Sub

	''' <summary>
	''' Deserializes the inner XML of the section's parent node rather than of the section itself,
	''' so that text must parse as one serialized ShipperConfiguration; parent and configContext are
	''' not used.
	''' </summary>
	Public Function Create(ByVal parent As Object, ByVal configContext As Object, ByVal configSection As System.Xml.XmlNode) As Object Implements System.Configuration.IConfigurationSectionHandler.Create
		Return DirectCast(_xs.Deserialize(New System.IO.StringReader(configSection.ParentNode.InnerXml)), ShipperConfiguration)
	End Function

	''' <summary>
	''' Serializes to a string, reloads it into an XmlDocument and returns ChildNodes(1), because
	''' the serializer writes an XML declaration first, which becomes ChildNodes(0), leaving the
	''' root element at index 1; any failure is wrapped in a ConfigurationException carrying the
	''' original as its inner exception.
	''' </summary>
	Public Function Serialize(ByVal value As Object) As System.Xml.XmlNode Implements GaldeVan.ApplicationBlocks.ConfigurationManagement.IConfigurationSectionHandlerWriter.Serialize
		Try
			Dim serializedDoc As New System.IO.StringWriter(System.Globalization.CultureInfo.CurrentUICulture)
			_xs.Serialize(serializedDoc, value)

			Dim config As New System.Xml.XmlDocument
			config.LoadXml(serializedDoc.ToString)
			Return config.ChildNodes(1)
		Catch ex As Exception
			Throw New System.Configuration.ConfigurationException("The section handler can't be serialized", ex)
		End Try

	End Function
End Class
''' <summary>
''' Read-only counterpart that only implements Create; its serializer is built without the debug
''' report, so a construction failure simply propagates.
''' </summary>
<System.Runtime.InteropServices.ComVisible(False)> _
Public Class ReadOnlyCustomSectionHandler
    Implements System.Configuration.IConfigurationSectionHandler

    Dim _xs As XmlSerializer

    Public Sub New()
        _xs = New XmlSerializer(GetType(ShipperConfiguration))
    End Sub

    ''' <summary>
    ''' Unlike ShipperConfigurationHandler, this reads the section node's own inner XML, so the
    ''' serialized ShipperConfiguration must sit inside the section element.
    ''' </summary>
    Public Function Create(ByVal parent As Object, ByVal configContext As Object, ByVal configSection As System.Xml.XmlNode) As Object Implements System.Configuration.IConfigurationSectionHandler.Create
        Return DirectCast(_xs.Deserialize(New System.IO.StringReader(configSection.InnerXml)), ShipperConfiguration)
    End Function
End Class
