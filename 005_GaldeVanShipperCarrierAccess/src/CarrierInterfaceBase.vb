Imports GaldeVan.Shipper.DataAccess.ShipperService

Imports System.Drawing

''' <summary>
''' Contract each carrier plug-in implements. FindCarriers only creates types that implement it and
''' have a public parameterless constructor.
''' </summary>
Public Interface ICarrierInterface

#Region " Properties "

    ReadOnly Property Code() As String
    ReadOnly Property ExtraFields() As ExtraFieldCollection

#Region " Icons "

    ReadOnly Property FolderIcon() As System.Drawing.Bitmap
    ReadOnly Property LargeIcon() As System.Drawing.Bitmap
    ReadOnly Property SmallIcon() As System.Drawing.Bitmap

#End Region ' Icon
    ReadOnly Property IsActive() As Boolean
    ''' <summary>
    ''' Wrapper.Carrier matches this value ignoring case. Two carriers whose GUIDs differ only in
    ''' case cannot both be looked up; the first one found wins.
    ''' </summary>
    ReadOnly Property Guid() As String
    ReadOnly Property Name() As String

#End Region ' Properties
    Sub BeginUpdate()
    Sub EndUpdate()
    Sub CleanUp()
    Sub CleanUp(ByVal throwException As Boolean)
    Function GetInboxShipments(ByVal storename As String) As ShipperDataSet.ShipmentsDataTable
    Function GetOutboxShipments(ByVal storename As String) As ShipperDataSet.ShipmentsDataTable
    Sub Initialize()
    Function RemoveShipmentFromInbox(ByVal row As DataRow) As Integer
    Function RemoveShipmentFromOutbox(ByVal row As DataRow) As Integer
    Function RemoveShipments(ByVal storename As String) As Integer
    Function UpdateShipmentInInbox(ByVal shipment As ShipperDataSet.ShipmentsRow, ByVal extraFields As System.Collections.Specialized.NameValueCollection) As Integer

End Interface
Public Class CarrierInterfaceBase

#Region " Properties "
    Protected _isActive As Boolean

#End Region ' Properties
End Class
