''' <summary>
''' Untyped ArrayList. The name indexer casts every element to ExtraField, so a non-ExtraField
''' element throws InvalidCastException and a Nothing element throws NullReferenceException during
''' lookup.
''' </summary>
Public Class ExtraFieldCollection
    Inherits ArrayList

    ''' <summary>
    ''' Matches names ignoring case, using the current culture. Get returns the first match, or
    ''' Nothing when none matches.
    ''' </summary>
    Public Overloads Property Item(ByVal name As String) As ExtraField
        Get
            For Each field As ExtraField In Me
                If String.Compare(field.Name, name, True) = 0 Then
                    Return field
                End If
            Next
        End Get

        Set(ByVal Value As ExtraField)
            ' Uses an index loop because replacing an item inside For Each over an ArrayList
            ' invalidates the enumerator. Every matching element is replaced; if none matches,
            ' nothing is added.
            For i As Integer = 0 To Me.Count - 1
                Dim field As ExtraField = CType(Me.Item(i), ExtraField)
                If String.Compare(field.Name, name, True) = 0 Then
                    Me.Item(i) = Value
                End If
            Next
        End Set
    End Property
End Class

Public Class ExtraField

#Region " Properties "
    Private _choices As New System.Collections.Specialized.NameValueCollection

    Public ReadOnly Property Choices() As System.Collections.Specialized.NameValueCollection
        Get
            Return _choices
        End Get
    End Property

    Private _defaultValue As String = String.Empty
    ''' <summary>
    ''' Gets and sets the default value for the extra field
    ''' </summary>
    ''' <value>A string that represents the default value.</value>
    Public Property DefaultValue() As String
        Get
            Return _defaultValue
        End Get
        Set(ByVal Value As String)
            _defaultValue = Value
        End Set
    End Property

    Private _description As String = String.Empty
    Public Property Description() As String
        Get
            Return _description
        End Get
        Set(ByVal Value As String)
            _description = Value
        End Set
    End Property

    Private _friendlyName As String = String.Empty
    ''' <summary>
    ''' Returns the friendly name if different from String.EMPTY, the name otherwise.
    ''' </summary>
    ''' <value>The friendly name</value>
    Public Property FriendlyName() As String
        Get
            ' In VB, Nothing = String.Empty is True, so setting either one restores the fallback
            ' to Name.
            If _friendlyName = String.Empty Then
                Return _name
            Else
                Return _friendlyName
            End If
        End Get
        Set(ByVal Value As String)
            _friendlyName = Value
        End Set
    End Property

    Private _name As String = String.Empty
    ''' <summary>
    ''' Returns the actual name of the extra field.
    ''' </summary>
    ''' <value>The name of the extra field.</value>
    ''' <remarks>Throws an ArgumentNullException if set to String.Empty or null.</remarks>
    Public Property Name() As String
        Get
            Return _name
        End Get
        Set(ByVal Value As String)
            ' Rejects both Nothing and "", since VB compares Nothing equal to String.Empty.
            ' Whitespace-only names pass.
            If Value = String.Empty Then
                Throw New ArgumentNullException("name")
            End If

            _name = Value
        End Set
    End Property

#End Region

    ''' <summary>
    ''' Leaves Name as String.Empty because the setter's check is never reached.
    ''' </summary>
    Public Sub New()

    End Sub

    Public Sub New(ByVal name As String)
        Me.New()
        ' Assigns through the property so the empty-name check applies.
        Me.Name = name
    End Sub

End Class
