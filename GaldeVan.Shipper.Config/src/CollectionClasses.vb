#Region "Collection Classes"

''' <summary>
''' Typed list of CarrierSettings, found by carrier Guid ignoring case.
''' </summary>
Public Class CarrierSettingsCollection
    Inherits CollectionBase
    Implements ICarrierSettingsList

    ''' <summary>
    ''' CollectionBase.List checks the index, so an index below zero, or at Count or beyond, throws
    ''' ArgumentOutOfRangeException. Writing through List also runs CollectionBase's OnSet and
    ''' OnValidate hooks.
    ''' </summary>
    Default Public Overloads Property Item(ByVal index As Integer) As CarrierSettings
        Get
            Return CType(List(index), CarrierSettings)
        End Get
        Set(ByVal Value As CarrierSettings)
            List(index) = Value
        End Set
    End Property

    ''' <summary>
    ''' Nothing when no settings are kept for the carrier.
    ''' </summary>
    Default Public Overloads ReadOnly Property Item(ByVal guid As String) As CarrierSettings
        Get
            ' The scan goes in list order and returns the first match, so when two entries share a
            ' Guid the later one is never returned here. Comparing under the invariant culture
            ' keeps the match the same whatever culture the thread runs under.
            For Each settings As CarrierSettings In List
                If String.Compare(settings.Guid, guid, True, Globalization.CultureInfo.InvariantCulture) = 0 Then
                    Return settings
                End If
            Next
            Return Nothing
        End Get
    End Property

    Public Function Add(ByVal value As CarrierSettings) As Integer Implements ICarrierSettingsList.Add
        ' The returned index is the new item's position, which is the last one: Count - 1 after
        ' the call.
        Return List.Add(value)
    End Function

    ''' <summary>
    ''' CollectionBase already has a public Clear and RemoveAt; these private members only map the
    ''' interface onto them.
    ''' </summary>
    Private Sub ICarrierSettingsList_Clear() Implements ICarrierSettingsList.Clear
        Clear()
    End Sub

    ''' <summary>
    ''' This matches by object equality, as ArrayList does, and not by Guid; Item(guid) is the
    ''' lookup by carrier.
    ''' </summary>
    Public Function Contains(ByVal value As CarrierSettings) As Boolean Implements ICarrierSettingsList.Contains
        Return List.Contains(value)
    End Function

    ''' <summary>
    ''' Copies every item in list order, starting at arrayIndex in the target.
    ''' </summary>
    Public Sub CopyTo(ByVal array() As CarrierSettings, ByVal arrayIndex As Integer) Implements ICarrierSettingsInterface.CopyTo
        List.CopyTo(array, arrayIndex)
    End Sub

    Public Function IndexOf(ByVal value As CarrierSettings) As Integer Implements ICarrierSettingsList.IndexOf
        Return List.IndexOf(value)
    End Function

    Public Sub Insert(ByVal index As Integer, ByVal value As CarrierSettings) Implements ICarrierSettingsList.Insert
        List.Insert(index, value)
    End Sub

    Public Sub Remove(ByVal value As CarrierSettings) Implements ICarrierSettingsList.Remove
        List.Remove(value)
    End Sub

    Private Sub ICarrierSettingsList_RemoveAt(ByVal index As Integer) Implements ICarrierSettingsList.RemoveAt
        RemoveAt(index)
    End Sub

End Class

''' <summary>
''' Typed list of CarrierOption, found by option name ignoring case.
''' </summary>
Public Class CarrierOptionCollection
    Inherits CollectionBase
    Implements ICarrierOptionList

    Default Public Overloads Property Item(ByVal index As Integer) As CarrierOption
        Get
            Return CType(List(index), CarrierOption)
        End Get
        Set(ByVal Value As CarrierOption)
            List(index) = Value
        End Set
    End Property

    Default Public Overloads ReadOnly Property Item(ByVal name As String) As CarrierOption
        Get
            ' The lookup goes through IndexOfKey, so the name rules live in one place; a missing
            ' name gives Nothing rather than an exception.
            Dim index As Integer = IndexOfKey(name)
            If index = -1 Then
                Return Nothing
            End If
            ' Me(index) picks the Integer overload of Item, which casts the stored entry.
            Return Me(index)
        End Get
    End Property

    Public Function ContainsKey(ByVal name As String) As Boolean
        ' Tests by name, unlike Contains, which tests by object equality.
        Return IndexOfKey(name) <> -1
    End Function

    Public Function IndexOfKey(ByVal name As String) As Integer
        ' The walk starts at index 0, so the first of several options with the same name wins. The
        ' case-insensitive invariant-culture compare treats "Weight" and "WEIGHT" as one name.
        For index As Integer = 0 To Count - 1
            If String.Compare(Me(index).Name, name, True, Globalization.CultureInfo.InvariantCulture) = 0 Then
                Return index
            End If
        Next
        Return -1
    End Function

    Public Function Add(ByVal value As CarrierOption) As Integer Implements ICarrierOptionList.Add
        Return List.Add(value)
    End Function

    Private Sub ICarrierOptionList_Clear() Implements ICarrierOptionList.Clear
        Clear()
    End Sub

    Public Function Contains(ByVal value As CarrierOption) As Boolean Implements ICarrierOptionList.Contains
        Return List.Contains(value)
    End Function

    Public Sub CopyTo(ByVal array() As CarrierOption, ByVal arrayIndex As Integer) Implements ICarrierOptionInterface.CopyTo
        List.CopyTo(array, arrayIndex)
    End Sub

    Public Function IndexOf(ByVal value As CarrierOption) As Integer Implements ICarrierOptionList.IndexOf
        Return List.IndexOf(value)
    End Function

    Public Sub Insert(ByVal index As Integer, ByVal value As CarrierOption) Implements ICarrierOptionList.Insert
        List.Insert(index, value)
    End Sub

    Public Sub Remove(ByVal value As CarrierOption) Implements ICarrierOptionList.Remove
        List.Remove(value)
    End Sub

    Private Sub ICarrierOptionList_RemoveAt(ByVal index As Integer) Implements ICarrierOptionList.RemoveAt
        RemoveAt(index)
    End Sub

End Class

''' <summary>
''' Typed list of ShipmentMethodTranslation, found by the store's carrier and method ignoring
''' case. A translation with an empty store carrier matches the method of every carrier.
''' </summary>
Public Class ShipmentMethodTranslationCollection
    Inherits CollectionBase
    Implements IShipmentMethodTranslationList

    Default Public Property Item(ByVal index As Integer) As ShipmentMethodTranslation
        Get
            Return CType(List(index), ShipmentMethodTranslation)
        End Get
        Set(ByVal Value As ShipmentMethodTranslation)
            List(index) = Value
        End Set
    End Property

    ''' <summary>
    ''' Nothing when no translation matches.
    ''' </summary>
    Public Function Find(ByVal storeCarrier As String, ByVal storeMethod As String) As ShipmentMethodTranslation
        ' Find and Contains both rely on IndexOf(storeCarrier, storeMethod), so they follow its
        ' first-match rule.
        Dim index As Integer = IndexOf(storeCarrier, storeMethod)
        If index = -1 Then
            Return Nothing
        End If
        Return Me(index)
    End Function

    Public Overloads Function Contains(ByVal storeCarrier As String, ByVal storeMethod As String) As Boolean
        Return IndexOf(storeCarrier, storeMethod) <> -1
    End Function

    Public Overloads Function IndexOf(ByVal storeCarrier As String, ByVal storeMethod As String) As Integer Implements IShipmentMethodTranslationList.IndexOf
        ' Entries are tried in list order and the first that fits wins. Say a wildcard entry
        ' (StoreCarrier empty, StoreMethod "Ground") sits at index 0 and a UPS entry for "Ground"
        ' at index 1. The call ("UPS", "ground") returns 0, so carrier-specific entries must come
        ' before wildcards to take effect.
        For index As Integer = 0 To Count - 1
            Dim smt As ShipmentMethodTranslation = Me(index)
            ' VB's = treats Nothing as equal to String.Empty, so a StoreCarrier of Nothing also
            ' acts as a wildcard.
            If String.Compare(smt.StoreMethod, storeMethod, True, Globalization.CultureInfo.InvariantCulture) = 0 AndAlso _
              (smt.StoreCarrier = String.Empty OrElse String.Compare(smt.StoreCarrier, storeCarrier, True, Globalization.CultureInfo.InvariantCulture) = 0) Then
                Return index
            End If
        Next
        ' -1 is the same not-found value that the object overload of IndexOf gives.
        Return -1
    End Function

    Public Function Add(ByVal value As ShipmentMethodTranslation) As Integer Implements IShipmentMethodTranslationList.Add
        Return List.Add(value)
    End Function

    Private Sub IShipmentMethodTranslationList_Clear() Implements IShipmentMethodTranslationList.Clear
        Clear()
    End Sub

    Public Overloads Function Contains(ByVal value As ShipmentMethodTranslation) As Boolean Implements IShipmentMethodTranslationList.Contains
        ' Object equality only; this overload does not apply the carrier wildcard.
        Return List.Contains(value)
    End Function

    Public Sub CopyTo(ByVal array() As ShipmentMethodTranslation, ByVal arrayIndex As Integer) Implements IShipmentMethodTranslationInterface.CopyTo
        List.CopyTo(array, arrayIndex)
    End Sub

    Public Overloads Function IndexOf(ByVal value As ShipmentMethodTranslation) As Integer Implements IShipmentMethodTranslationList.IndexOf
        Return List.IndexOf(value)
    End Function

    Public Sub Insert(ByVal index As Integer, ByVal value As ShipmentMethodTranslation) Implements IShipmentMethodTranslationList.Insert
        ' Insert is the way to place a carrier-specific translation ahead of a wildcard one
        ' already in the list.
        List.Insert(index, value)
    End Sub

    Public Sub Remove(ByVal value As ShipmentMethodTranslation) Implements IShipmentMethodTranslationList.Remove
        List.Remove(value)
    End Sub

    Private Sub IShipmentMethodTranslationList_RemoveAt(ByVal index As Integer) Implements IShipmentMethodTranslationList.RemoveAt
        RemoveAt(index)
    End Sub

End Class

#End Region
