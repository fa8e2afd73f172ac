' Defines the contract carrier plug-ins fulfil and a base class that carriers derive from. The
' interface covers identity, icons, extra fields, services, and inbox and outbox shipment access
' keyed by store name. The base class supplies lifecycle defaults, where Initialize marks the
' carrier active and CleanUp marks it inactive. It also keeps a shared per-class count of live
' instances so a carrier can tell when its last instance goes. The remaining interface members map
' to private stubs that throw NotSupportedException until a carrier maps them itself.
Imports GaldeVan.Shipper.DataAccess.ShipperService

Imports System.Drawing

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
    ''' <summary>
    ''' The carrier's services: each display name with the code its software uses.
    ''' </summary>
    Function Services() As CarrierServiceCollection
    Function UpdateShipmentInInbox(ByVal shipment As ShipperDataSet.ShipmentsRow, ByVal extraFields As System.Collections.Specialized.NameValueCollection) As Integer

End Interface
''' <summary>
''' Base of the carrier plug-ins. It implements ICarrierInterface, so a carrier may override the
''' lifecycle members below instead of implementing them. The other members have no meaning
''' without a carrier: each carrier implements them itself.
''' </summary>
Public MustInherit Class CarrierInterfaceBase
    Implements ICarrierInterface

#Region " Properties "
    ''' <summary>
    ''' Set by Initialize and cleared by CleanUp; read back through ICarrierInterface.IsActive.
    ''' </summary>
    Protected _isActive As Boolean
    ' Live instances of each carrier class, whose icons are shared by all its instances.
    Private Shared ReadOnly _instanceCounts As New Collections.Generic.Dictionary(Of Type, Integer)
    ''' <summary>
    ''' Guards ReleaseInstance so one instance is counted out at most once.
    ''' </summary>
    Private _released As Boolean

#End Region ' Properties

    Protected Sub New()
        SyncLock _instanceCounts
            Dim count As Integer
            ' TryGetValue leaves count at 0 for a class not seen yet, so its first instance
            ' records 1; the lock keeps concurrent constructors from losing an increment.
            _instanceCounts.TryGetValue(Me.GetType(), count)
            _instanceCounts(Me.GetType()) = count + 1
        End SyncLock
    End Sub

    ''' <summary>
    ''' Counts this instance out once; True when it was the last live instance of its class, so
    ''' that the class's shared resources may be disposed.
    ''' </summary>
    Protected Function ReleaseInstance() As Boolean
        SyncLock _instanceCounts
            ' A repeated call returns False and leaves the count alone, so releasing one instance
            ' twice cannot lower its class count twice.
            If _released Then Return False
            _released = True
            _instanceCounts(Me.GetType()) -= 1
            ' Example: two live instances give a count of 2; the first release leaves 1 and
            ' returns False, the second leaves 0 and returns True.
            Return _instanceCounts(Me.GetType()) = 0
        End SyncLock
    End Function

#Region " Lifecycle "

    Public Overridable Sub BeginUpdate() Implements ICarrierInterface.BeginUpdate
    End Sub

    Public Overridable Sub EndUpdate() Implements ICarrierInterface.EndUpdate
    End Sub

    Public Overridable Sub CleanUp() Implements ICarrierInterface.CleanUp
        ' Forwards True, so a carrier overriding only the Boolean overload changes both forms of
        ' CleanUp.
        CleanUp(True)
    End Sub

    Public Overridable Sub CleanUp(ByVal throwException As Boolean) Implements ICarrierInterface.CleanUp
        ' The base ignores throwException; an override that skips MyBase.CleanUp must clear
        ' _isActive itself or IsActive stays True.
        _isActive = False
    End Sub

    Public Overridable Sub Initialize() Implements ICarrierInterface.Initialize
        ' Likewise, without MyBase.Initialize or setting _isActive, IsActive stays False.
        _isActive = True
    End Sub

#End Region ' Lifecycle

#Region " Carrier members "

    Private ReadOnly Property BaseIsActive() As Boolean Implements ICarrierInterface.IsActive
        Get
            Return _isActive
        End Get
    End Property

    ''' <summary>
    ''' One private stub answers Code, Guid and Name; a carrier supplies these by re-implementing
    ''' ICarrierInterface with its own Implements clauses.
    ''' </summary>
    Private ReadOnly Property BaseCode() As String Implements ICarrierInterface.Code, ICarrierInterface.Guid, ICarrierInterface.Name
        Get
            Throw New NotSupportedException()
        End Get
    End Property

    Private ReadOnly Property BaseExtraFields() As ExtraFieldCollection Implements ICarrierInterface.ExtraFields
        Get
            Throw New NotSupportedException()
        End Get
    End Property

    Private ReadOnly Property BaseIcon() As System.Drawing.Bitmap Implements ICarrierInterface.FolderIcon, ICarrierInterface.LargeIcon, ICarrierInterface.SmallIcon
        Get
            Throw New NotSupportedException()
        End Get
    End Property

    ''' <summary>
    ''' Inbox and outbox reads share this stub, as the two single-row removals below share theirs.
    ''' </summary>
    Private Function BaseGetShipments(ByVal storename As String) As ShipperDataset.ShipmentsDataTable Implements ICarrierInterface.GetInboxShipments, ICarrierInterface.GetOutboxShipments
        Throw New NotSupportedException()
    End Function

    Private Function BaseRemoveShipment(ByVal row As DataRow) As Integer Implements ICarrierInterface.RemoveShipmentFromInbox, ICarrierInterface.RemoveShipmentFromOutbox
        Throw New NotSupportedException()
    End Function

    Private Function BaseRemoveShipments(ByVal storename As String) As Integer Implements ICarrierInterface.RemoveShipments
        Throw New NotSupportedException()
    End Function

    Private Function BaseServices() As CarrierServiceCollection Implements ICarrierInterface.Services
        Throw New NotSupportedException()
    End Function

    Private Function BaseUpdateShipmentInInbox(ByVal shipment As ShipperDataset.ShipmentsRow, ByVal extraFields As System.Collections.Specialized.NameValueCollection) As Integer Implements ICarrierInterface.UpdateShipmentInInbox
        Throw New NotSupportedException()
    End Function

#End Region ' Carrier members
End Class
