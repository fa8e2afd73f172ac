Option Explicit On
Option Strict On
Imports System
#Region "Collection Lists"

''' <summary>
''' Typed equivalents of the IList members, so callers under Option Strict avoid casting from
''' Object.
''' </summary>
Public Interface ICarrierSettingsList
    Inherits ICarrierSettingsInterface
    ''' <summary>
    ''' Add returns an Integer as IList.Add does, where it is the index at which the new item was
    ''' placed.
    ''' </summary>
    Function Add(ByVal value As CarrierSettings) As Integer
    Sub Clear()
    Function Contains(ByVal value As CarrierSettings) As Boolean
    Function IndexOf(ByVal value As CarrierSettings) As Integer
    Sub Insert(ByVal index As Integer, ByVal value As CarrierSettings)
    Sub Remove(ByVal value As CarrierSettings)
    Sub RemoveAt(ByVal index As Integer)
End Interface
''' <summary>
''' Has the same seven typed list members as ICarrierSettingsList, but takes CarrierOption values.
''' </summary>
Public Interface ICarrierOptionList
    Inherits ICarrierOptionInterface
    Function Add(ByVal value As CarrierOption) As Integer
    Sub Clear()
    Function Contains(ByVal value As CarrierOption) As Boolean
    Function IndexOf(ByVal value As CarrierOption) As Integer
    Sub Insert(ByVal index As Integer, ByVal value As CarrierOption)
    Sub Remove(ByVal value As CarrierOption)
    Sub RemoveAt(ByVal index As Integer)
End Interface
''' <summary>
''' Besides the seven typed list members, it adds ArrayList-style operations, all typed to String:
''' searching, sorting, reversing, range removal, copying to an array and trimming capacity.
''' </summary>
Public Interface IStringList
    Inherits IStringInterface
    Function Add(ByVal value As String) As Integer
    Sub Clear()
    Function Contains(ByVal value As String) As Boolean
    Function IndexOf(ByVal value As String) As Integer
    Sub Insert(ByVal index As Integer, ByVal value As String)
    Sub Remove(ByVal value As String)
    Sub RemoveAt(ByVal index As Integer)
    ReadOnly Property IsUnique() As Boolean
    ''' <summary>
    ''' As the Default property, it lets callers write list(i) to read or replace the String at a
    ''' position.
    ''' </summary>
    Default Property Item(ByVal index As Integer) As String
    ''' <summary>
    ''' As with ArrayList.BinarySearch, the result means something only when the list is already
    ''' sorted in the order the search compares by.
    ''' </summary>
    Function BinarySearch(ByVal value As String) As Integer
    ''' <summary>
    ''' Unlike the typed members, it returns Object, so callers under Option Strict must cast the
    ''' copy back.
    ''' </summary>
    Function Clone() As Object
    ''' <summary>
    ''' It is declared as a read-only property rather than a function, and it yields the typed
    ''' IStringEnumerator.
    ''' </summary>
    ReadOnly Property GetEnumerator() As IStringEnumerator
    Sub RemoveRange(ByVal index As Integer, ByVal count As Integer)
    Sub Reverse()
    Sub Reverse(ByVal index As Integer, ByVal count As Integer)
    Sub Sort()
    ''' <summary>
    ''' The comparer is the non-generic IComparer, so it receives each String as Object.
    ''' </summary>
    Sub Sort(ByVal comparer As System.Collections.IComparer)
    Sub Sort(ByVal index As Integer, ByVal count As Integer, ByVal comparer As System.Collections.IComparer)
    Function ToArray() As String()
    Sub TrimToSize()
End Interface
''' <summary>
''' Has the same typed members as the other lists, plus a second IndexOf overload.
''' </summary>
Public Interface IShipmentMethodTranslationList
    Inherits IShipmentMethodTranslationInterface
    Function Add(ByVal value As ShipmentMethodTranslation) As Integer
    Sub Clear()
    Function Contains(ByVal value As ShipmentMethodTranslation) As Boolean
    Function IndexOf(ByVal value As ShipmentMethodTranslation) As Integer
    ''' <summary>
    ''' Finds a translation by its store carrier and store method strings, without building a
    ''' ShipmentMethodTranslation to compare against. The two-String signature keeps it distinct
    ''' from the single-value IndexOf.
    ''' </summary>
    Function IndexOf(ByVal storeCarrier As String, ByVal storeMethod As String) As Integer
    Sub Insert(ByVal index As Integer, ByVal value As ShipmentMethodTranslation)
    Sub Remove(ByVal value As ShipmentMethodTranslation)
    Sub RemoveAt(ByVal index As Integer)
End Interface
#End Region
