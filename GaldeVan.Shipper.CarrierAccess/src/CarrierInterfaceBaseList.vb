' Describes a strongly typed collection of CarrierService values in three interfaces: enumeration,
' copying into an array, and a list contract that adds editing on top of copying.
Imports GaldeVan.Shipper.DataAccess.ShipperService

Public Interface ICarrierServiceEnumerator
    ReadOnly Property Current() As CarrierService
    Function MoveNext() As Boolean
    Sub Reset()
End Interface

Public Interface ICarrierServiceInterface
    Sub CopyTo(ByVal array As CarrierService(), ByVal arrayIndex As Integer)
End Interface

Public Interface ICarrierServiceList
    Inherits ICarrierServiceInterface

    Function Add(ByVal value As CarrierService) As Integer
    ''' <summary>
    ''' Overload that builds the service from its name and code, in that order.
    ''' </summary>
    Function Add(ByVal name As String, ByVal code As String) As Integer
    Sub Clear()
    Function Contains(ByVal value As CarrierService) As Boolean
    Function IndexOf(ByVal value As CarrierService) As Integer
    Sub Insert(ByVal index As Integer, ByVal value As CarrierService)
    Sub Remove(ByVal value As CarrierService)
    Sub RemoveAt(ByVal index As Integer)
End Interface
